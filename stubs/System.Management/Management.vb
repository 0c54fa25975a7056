' Stand-in for WMI (System.Management), which Windows serves and Mono lacks. It answers
' "SELECT * FROM <Class>" with the instances in <WMI_REPOSITORY>/<Class>.txt: one instance per
' paragraph of Property=Value lines. No variable or no file gives no instances.

Public Class ManagementObjectSearcher
    Private ReadOnly className As String

    Public Sub New(ByVal scope As String, ByVal queryString As String)
        Me.New(queryString)
    End Sub

    Public Sub New(ByVal queryString As String)
        className = Regex.Match(queryString, "FROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim instances As New List(Of ManagementObject)
        Dim repository = Environment.GetEnvironmentVariable("WMI_REPOSITORY")
        Dim classFile = Path.Combine(If(repository, ""), className & ".txt")
        If repository Is Nothing OrElse Not File.Exists(classFile) Then Return instances
        Dim text = File.ReadAllText(classFile).Replace(vbCr, "")
        For Each paragraph In Regex.Split(text, "\n\s*\n")
            If paragraph.Trim() <> "" Then instances.Add(New ManagementObject(paragraph))
        Next
        Return instances
    End Function
End Class

Public Class ManagementObject
    Private ReadOnly properties As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal paragraph As String)
        For Each line In paragraph.Split(vbLf)
            If line.Contains("=") Then properties(line.Substring(0, line.IndexOf("="))) = line.Substring(line.IndexOf("=") + 1)
        Next
    End Sub

    ' A property that the instance lacks throws, as WMI does.
    Public Function GetPropertyValue(ByVal propertyName As String) As Object
        Return properties(propertyName)
    End Function
End Class
