Imports System.ServiceModel
Imports belneDor_Scheduler_Service.TMMWebSvcsService

' Needs hosts/start: the TMM stand-in (stubs/TMM.vb) on 127.0.0.1:8086; the endpoint comes from the
' scheduler service's App.config.
Public Class TMMClientTests

    <Fact>
    Public Sub A_Macro_Round_Trips_And_An_Unknown_One_Is_A_WSException_Fault()
        ' Creates macro 12 for direction return, reads it back by the same pair, then asks for 13,
        ' which was never created, and expects a WSException fault whose reason says Unknown
        ' macro; the Using block disposes the client afterwards.
        Using Client As New TMMWebSvcsClient
            Client.createMacro(New MacroDefinition With {.direction = "return", .number = 12, .name = "Delivered", .description = "Load delivered"})
            Assert.Equal("Delivered", Client.getMacro("return", 12).name)
            Dim Fault As FaultException(Of WSException) = Assert.Throws(Of FaultException(Of WSException))(Sub() Client.getMacro("return", 13))
            Assert.Contains("Unknown macro", Fault.Reason.ToString)
        End Using
    End Sub

End Class
