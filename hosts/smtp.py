# SMTP for the tests, from Debian's python3-aiosmtpd: 127.0.0.1:2525, no TLS, delivers every mail
# into the Maildir that dovecot (dovecot.conf) serves for user belnedor.
import asyncio, mailbox
from aiosmtpd.controller import Controller

class Deliver:
    async def handle_DATA(self, server, session, envelope):
        mailbox.Maildir('/tmp/belneDor_mail/belnedor').add(envelope.original_content)
        return '250 OK'

Controller(Deliver(), hostname='127.0.0.1', port=2525).start()
asyncio.get_event_loop().run_forever()
