''' <summary>
''' Checks on what the user types: fax numbers and field lengths.
''' </summary>
Public Class ClsCommon
    ''' <summary>
    ''' A fax number is 7 to 20 digits; a "-" may part the area code or the extension.
    ''' </summary>
    Public Shared Function IsFaxNum(ByVal aNum As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(aNum.Trim, "^\d+(-\d+)*$") AndAlso Len(aNum.Trim.Replace("-", "")) >= 7 AndAlso Len(aNum.Trim.Replace("-", "")) <= 20
    End Function

    ''' <summary>
    ''' The number without blanks, or "" when it is not a fax number.
    ''' </summary>
    Public Shared Function ToFaxNum(ByVal aNum As String) As String
        Dim s As String = aNum.Replace(" ", "").Trim
        If IsFaxNum(s) Then Return s
        Return ""
    End Function

    ''' <summary>
    ''' True when the text fits in aMax bytes of the system's code page.
    ''' </summary>
    Public Shared Function FitsInBytes(ByVal aStr As String, ByVal aMax As Integer) As Boolean
        Return System.Text.Encoding.Default.GetByteCount(aStr) <= aMax
    End Function
End Class
