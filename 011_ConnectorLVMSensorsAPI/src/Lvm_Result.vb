' Maps a JSON array of records onto .NET objects through Newtonsoft.Json attributes. Each record
' carries position, speed, course, counters, sensor readings and group memberships. FromJson turns
' the whole array into objects in one call. Nullable numeric properties let absent or null JSON
' numbers come through as Nothing.
Imports Newtonsoft.Json

Public Class LvmResult
    <JsonProperty("id")> Public Property Id() As Nullable(Of Long)
    <JsonProperty("name")> Public Property Name() As String
    <JsonProperty("latitude")> Public Property Latitude() As Nullable(Of Double)
    <JsonProperty("longitude")> Public Property Longitude() As Nullable(Of Double)
    <JsonProperty("speed")> Public Property Speed() As Nullable(Of Long)
    <JsonProperty("uniqueId")> Public Property UniqueId() As String
    <JsonProperty("phone")> Public Property Phone() As String
    <JsonProperty("course")> Public Property Course() As Nullable(Of Long)
    <JsonProperty("timestamp")> Public Property Timestamp() As String
    <JsonProperty("enginHour")> Public Property EnginHour() As Nullable(Of Long)
    <JsonProperty("mileage")> Public Property Mileage() As Nullable(Of Long)
    ''' <summary>
    ''' Sensor readings arrive as text keyed by their JSON property names, whatever their JSON type.
    ''' </summary>
    <JsonProperty("sensors")> Public Property Sensors() As Dictionary(Of String, String)
    <JsonProperty("groups")> Public Property Groups() As Group()

    ''' <summary>
    ''' The top-level JSON must be an array; a single JSON object cannot be deserialized into
    ''' LvmResult().
    ''' </summary>
    Public Shared Function FromJson(ByVal json As String) As LvmResult()
        Return JsonConvert.DeserializeObject(Of LvmResult())(json)
    End Function
End Class

Public Class Group
    <JsonProperty("id")> Public Property Id() As Long
    <JsonProperty("name")> Public Property Name() As String
End Class
