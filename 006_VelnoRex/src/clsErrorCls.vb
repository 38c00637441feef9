''' <summary>
''' Stores the last error code and message and reports each error according to ProcessMethod: a
''' message box, no output, or a line in a log file. ErrorMsgGet hands back the stored pair and
''' clears it. The constructor builds the log path prefix from the Windows directory. Each log file
''' name contains the current time formatted by YMDHSTRING, and creating a new file also deletes the
''' file named for the time seven days earlier.
''' </summary>
Public Class clsErrorCls

#Region "Declaration"
    Public Enum ProcMethodType
        PM_MSGBOX = 1
        PM_DEBUGPRINT = 2
        PM_WRITELOG = 3
    End Enum

    ''' <summary>
    ''' Value 3 (PM_WRITELOG) writes to the log. Any value outside 1 to 3 only stores the error.
    ''' </summary>
    Private m_ProcessMethod As Short      ' 0: 不报警。1: MsgBox方式。2: Debug.Print()方式。

    Private m_ProjectName As String
    Private m_LastErrCode As Integer
    Private m_LastErrMsg As String
    Private m_LogFilePath As String
    Dim m_LogFileNo As Integer

    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
#End Region

#Region "Property"

    Public Property ProjectName() As String
        Get
            ProjectName = m_ProjectName
        End Get
        Set(ByVal vNewValue As String)
            m_ProjectName = vNewValue
        End Set
    End Property
    Public Property ProcessMethod() As Short
        Get
            ProcessMethod = m_ProcessMethod
        End Get
        Set(ByVal vNewValue As Short)
            m_ProcessMethod = vNewValue
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Code and message are stored before the mode check, so ErrorMsgGet sees them in every mode.
    ''' On Error Resume Next keeps reporting failures from reaching the caller.
    ''' </summary>
    Public Sub ErrorMsgSet(ByRef errCode As Integer, ByRef errMessage As String)
        Dim outstr As String

        On Error Resume Next

        m_LastErrMsg = errMessage
        m_LastErrCode = errCode
        outstr = Format(Now) & " - " & Format(m_LastErrCode) & " Error in " & m_ProjectName & ":" & m_LastErrMsg
        Select Case m_ProcessMethod
            Case ProcMethodType.PM_DEBUGPRINT
                Exit Sub
            Case ProcMethodType.PM_MSGBOX
                MessageBox.Show(outstr, MSGBOXTITLE, MessageBoxButtons.OK)
            Case ProcMethodType.PM_WRITELOG
                ErrorMsgRecord(errCode, errMessage)
        End Select

    End Sub
    ''' <summary>
    ''' Read-and-clear: a second call with no new error returns 0 and an empty message.
    ''' </summary>
    Public Function ErrorMsgGet(ByRef errMsg As String) As Integer
        errMsg = m_LastErrMsg
        ErrorMsgGet = m_LastErrCode
        m_LastErrMsg = ""
        m_LastErrCode = 0
    End Function

    Private Sub ErrorMsgRecord_(ByRef errCode As Integer, ByRef errMessage As String)
        Dim FileNo As Short
        Dim i As Integer
        Dim BakFileName As String
        Dim FileName As String
        Dim OutStr As String
        Dim tmp As String
        On Error Resume Next

        OutStr = "时间:" & Format(Now(), DATETIME_STRING) & " - 错误号:" & Format(errCode) & " - 错误信息:" & errMessage & " - 工程:" & m_ProjectName


        tmp = Space(100)
        i = GetWindowsDirectory(tmp, 100)
        BakFileName = Mid(Trim(tmp), 1, i)
        BakFileName = Trim(BakFileName) & "\system\FZ_DNAS_ERROR_" & m_ProjectName
        FileName = BakFileName & Format(Me.m_LogFileNo) & ".txt"

        If Dir(FileName) <> "" Then
            FileNo = FreeFile()
            ' Past 60000 bytes the file counter advances and the next numbered file is opened for
            ' Output.
            If FileLen(FileName) > 60000 Then
                m_LogFileNo = m_LogFileNo + 1
                FileName = BakFileName & Format(Me.m_LogFileNo) & ".txt"
                FileOpen(FileNo, FileName, OpenMode.Output)
            Else
                FileOpen(FileNo, FileName, OpenMode.Append)
            End If
            WriteLine(FileNo, OutStr)
            FileClose(FileNo)
        Else
            FileNo = FreeFile()
            FileOpen(FileNo, FileName, OpenMode.Output)
            WriteLine(FileNo, OutStr)
            FileClose(FileNo)
        End If

    End Sub
    Private Sub ErrorMsgRecord(ByRef errCode As Integer, ByRef errMessage As String)
        On Error Resume Next
        Dim FileNo As Short
        Dim n As Short
        Dim bFlag As Boolean
        Dim FileName As String
        Dim OutStr As String

        OutStr = "时间:" & Format(Now(), DATETIME_STRING) & " - 错误号:" & Format(errCode) & " - 错误信息:" & errMessage & " - 工程:" & m_ProjectName

        ' A new file begins whenever the YMDHSTRING-formatted time changes.
        FileName = m_LogFilePath & m_ProjectName & "_" & Format(Now, YMDHSTRING) & ".dat"
        bFlag = False

        FileNo = FreeFile()
        If Dir(FileName) <> "" Then
            FileOpen(FileNo, FileName, OpenMode.Append)
        Else
            FileOpen(FileNo, FileName, OpenMode.Output)
            bFlag = True
        End If

        ' Only when this call created the file, the file named for the same moment seven days
        ' earlier is deleted. The delete is retried while that file still exists, at most 11
        ' times.
        If bFlag = True Then
            FileName = m_LogFilePath & m_ProjectName & "_" & Format(DateAdd(DateInterval.Day, -7, Now), YMDHSTRING) & ".dat"
            n = 0
            Do
                If Dir(FileName) <> "" Then
                    Kill(FileName)
                    System.Windows.Forms.Application.DoEvents()
                    n = n + 1
                    If n > 10 Then Exit Do
                Else
                    Exit Do
                End If
            Loop
        End If

        ' PrintLine writes the text as is, with no added quotes.
        PrintLine(FileNo, OutStr)
        FileClose(FileNo)
    End Sub
    ''' <summary>
    ''' GetWindowsDirectory returns the path length, and Mid keeps that many characters from the
    ''' 100-character buffer. The prefix ends in FZ_DNAS_ERROR_, and ErrorMsgRecord adds the project
    ''' name and time after it.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim tmp As String
        Dim i As Short
        tmp = Space(100)
        i = GetWindowsDirectory(tmp, 100)
        m_LogFilePath = Mid(Trim(tmp), 1, i)
        m_LogFilePath = Trim(m_LogFilePath) & "\system\FZ_DNAS_ERROR_"
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
#End Region

End Class
