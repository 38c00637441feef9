''' <summary>
''' Groups one fax file with its fax count, page count, submit and send times.
''' </summary>
Public Structure MultiSendFaxDataStruct
    Public Fax_File As String
    Public Fax_count As Integer
    Public Fax_pages As Integer
    Public SubmitTime As String
    Public SendTime As String

End Structure
