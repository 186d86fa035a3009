' Stand-in for the VBScript.RegExp COM object that mCUE.ReReplace makes with CreateObject: there
' is no COM here, so Visual Basic's CreateObject finds this class by its ProgId. It does the work
' with .NET's Regex.
<System.Runtime.InteropServices.ProgId("VBScript.RegExp")> _
Public Class RegExp
    Public Property IgnoreCase As Boolean
    Public Property Pattern As String = ""
    ''' <summary>
    ''' True replaces every match, False the first only.
    ''' </summary>
    Public Property [Global] As Boolean

    Public Function Replace(ByVal input As String, ByVal replacement As String) As String
        Dim options As Text.RegularExpressions.RegexOptions = If(IgnoreCase, Text.RegularExpressions.RegexOptions.IgnoreCase, Text.RegularExpressions.RegexOptions.None)
        Dim rx As New Text.RegularExpressions.Regex(Pattern, options)
        Return rx.Replace(input, replacement, If([Global], -1, 1))
    End Function
End Class
