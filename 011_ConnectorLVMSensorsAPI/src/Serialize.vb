' Turns an LvmResult array back into JSON text with Newtonsoft.Json defaults.
Imports Newtonsoft.Json

Module Serialize
    Public Function ToJson(ByVal self() As LvmResult) As String
        Return JsonConvert.SerializeObject(self)
    End Function
End Module
