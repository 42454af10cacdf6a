' Stand-in for Windows' WMI (System.Management), which Linux lacks: only what Form1 calls.
' "SELECT * FROM <class>" gives the instances of that class, read from <class>.txt in the
' folder that the environment variable WMI_REPOSITORY names: each instance a block of
' Property=Value lines, blocks parted by a blank line. No such file, no instances. A property
' that a block doesn't list is null, as WMI gives it.

Public Class ManagementObjectSearcher
    Private ReadOnly queryString As String

    Public Sub New(ByVal queryString As String)
        Me.queryString = queryString
    End Sub

    Public Sub New(ByVal scope As String, ByVal queryString As String)
        Me.New(queryString)
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim className As String = queryString.Substring(queryString.ToUpperInvariant().LastIndexOf(" FROM ") + 6).Trim()
        Dim file As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("WMI_REPOSITORY"), ""), className & ".txt")
        Dim instances As New List(Of ManagementObject)
        If Not IO.File.Exists(file) Then Return instances
        Dim current As ManagementObject = Nothing
        For Each line As String In IO.File.ReadAllLines(file)
            If line.Trim() = "" Then
                current = Nothing
            Else
                If current Is Nothing Then
                    current = New ManagementObject()
                    instances.Add(current)
                End If
                Dim equals As Integer = line.IndexOf("="c)
                current.Properties(line.Substring(0, equals).Trim()) = line.Substring(equals + 1).Trim()
            End If
        Next
        Return instances
    End Function
End Class

Public Class ManagementObject
    Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Function GetPropertyValue(ByVal propertyName As String) As Object
        Dim value As Object = Nothing
        Properties.TryGetValue(propertyName, value)
        Return value
    End Function
End Class
