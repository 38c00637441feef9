' Queues outgoing faxes and voice messages as sendfax rows, uploads them and polls their status,
' downloads received faxes, keeps settings in the faxpara table, and picks the working folders.
' The name, group, address-list and resend methods expand their recipients and add one row each
' through InsertSendFaxByTxt or InsertSendWavByTxt. SendFaxINdb then uploads rows with status 9
' through SendFaxToServer and marks each one sent or failed, while UpdSendFaxStatus copies the
' server's status back onto rows already uploaded. Nearly everything reads or writes the shared Gv
' state: connection, user, caller number, and the file root Gv.SysFilePath that CheckDirectory and
' AutoLogin set up.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Web.Services.Description
Imports System.CodeDom.Compiler
Imports System.CodeDom
Imports System.Reflection
Imports System.Web.Services
Imports System.Management
Public Class clsZenroRel
    ''' <summary>
    ''' Holds the latest progress text from ThreadFaxShowMessage. Nothing in this class displays it,
    ''' so other code has to read this public field to show it.
    ''' </summary>
    Public m_thefax_MsgStr As String

    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
    ''' <summary>
    ''' Native helpers for finding a removable drive. CheckDirectory creates a device handle, asks
    ''' whether the device exists, reads drive letters from it, and destroys it at the end.
    ''' </summary>
    Private Declare Function UDLL_CreateCUSBDevice Lib "udll.dll" () As Integer
    Private Declare Function UDLL_DeviceExist Lib "udll.dll" (ByVal aobj As Integer) As Integer
    Private Declare Function UDLL_GetDriveLetter Lib "udll.dll" (ByVal aobj As Integer, ByVal aType As Integer, ByRef aDev As Char) As Boolean
    Private Declare Function UDLL_DestroyCUSBDevice Lib "udll.dll" (ByVal aobj As Integer) As Integer
    ''' <summary>
    ''' Only stores the text. No UI is touched here.
    ''' </summary>
    Public Sub ThreadFaxShowMessage(ByVal aStr As String)
        m_thefax_MsgStr = aStr
    End Sub
    ''' <summary>
    ''' Resubmits every sendfax row that shares one fax file, as a new batch that uses a fresh copy
    ''' of the file. It returns True only after all rows are inserted and FaxXml.Sendfax succeeds.
    ''' </summary>
    Public Function InsertSendfaxResend(ByVal FaxFile As String) As Boolean
        Dim strsql As String = "select user_id,resend_times,resend_delay,local_csid,receiver,sender,SEND_STATUS, remark2,Submit_time,Send_time,send_remote,user_file,FAX_NUM,caller_num,remote_file,fax_file,fax_pages,Multi_send,FAILED_REASON " & _
         " from sendfax where fax_file ='" & Replace(FaxFile, "'", "''") & "'"

        Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", strsql))
        ' An empty result means the file name matched no rows, so there is nothing to resend.
        If ds.Equals(Nothing) Or ds.Tables(0).Rows.Count = 0 Then Return False
        ' Every matching row must have a status of 100 or 200. GetSendStatusStr gives those two
        ' codes the success and failure texts. One row in any other state blocks the whole batch.
        If ds.Tables(0).Select("send_status = 100 or send_status = 200").Length <> ds.Tables(0).Rows.Count Then
            MessageBox.Show("正在处理的记录不能重发！", MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End If
        ' FAILED_REASON 1 and 7 are the codes that GetFaxStatusStr labels as conversion failure
        ' and page limit. Resending would fail the same way, so those rows are refused.
        If ds.Tables(0).Select("FAILED_REASON = 1 or FAILED_REASON = 7").Length > 0 Then
            MessageBox.Show("转换失败或页数超限的记录不能重发！", MSGBOXTITLE, MessageBoxButtons.OK)
            Return False
        End If
        Try
            With ds.Tables(0)
                ' GetFaxFileName advances the shared send counter, so every resend gets a new name
                ' such as "W58.tif". All new rows of this batch share that one copied file.
                Dim NewFile As String = GetFaxFileName() & ".tif"
                ' The file is copied from the send folder into sendb, because SendFaxToServer
                ' reads its upload from sendb.
                FileCopy(Gv.SysFilePath & "\send\" & FaxFile, Gv.SysFilePath & "\sendb\" & NewFile)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Receiver and sender are blank, the status is 110, the page head flag is 1,
                    ' and both the submit and send times are now. The other fields are copied from
                    ' the old row. The first insert that fails stops the loop, but rows already
                    ' inserted remain.
                    If Not InsertSendFaxByTxt(.Rows(i).Item("user_id"), .Rows(i).Item("fax_num"), .Rows(i).Item("resend_times"), .Rows(i).Item("resend_delay"), .Rows(i).Item("local_csid"), "", "", 110, 1, Date.Now.ToString, Date.Now.ToString, .Rows(i).Item("user_file"), NewFile, .Rows(i).Item("fax_pages"), .Rows(i).Item("multi_send")) Then
                        MessageBox.Show("重发提交失败！", MSGBOXTITLE, MessageBoxButtons.OK)
                        Return False
                    End If
                Next
            End With
            ' FaxXml.Sendfax submits the queued rows. The list refresh and the success message
            ' happen only if it succeeds.
            If Not FaxXml.Sendfax Then Return False
            frmMDIMain.RefNodeAndList("sendfax")
            MessageBox.Show("重发提交成功！", MSGBOXTITLE, MessageBoxButtons.OK)
            Return True
        Catch ex As Exception
            MessageBox.Show("重发提交失败！")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the MD5 of the text as lowercase hex, two characters per byte, because "x2" formats
    ''' each of the 16 bytes. The text is encoded with Encoding.Default, the system's ANSI code
    ''' page, so the same string can hash differently on machines that use other code pages.
    ''' </summary>
    Public Function funcMD5(ByVal str As String) As String
        Dim result As Byte()

        Dim md5 As New MD5CryptoServiceProvider()
        result = md5.ComputeHash(Encoding.Default.GetBytes(str))
        '产生一个字符串
        Dim sb As New StringBuilder()
        For i As Integer = 0 To 15
            sb.Append(result(i).ToString("x2"))
        Next
        Return sb.ToString()
        ' 返回成32位字符串
    End Function
    ''' <summary>
    ''' Gives the newest recv_time in recvfax. When the table is empty it gives the first day of the
    ''' month three months back. For example, a call made in May returns the 1st of February, and
    ''' one made in January returns the 1st of October of the year before, because DateAdd carries
    ''' the year. Any error returns a fixed early date.
    ''' </summary>
    Public Function GetRecvlastdate() As Date
        Try
            Dim strsql As String = "select top 1 recv_time from recvfax order by recv_time desc"
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "recvfax", strsql)
            If ds.Tables(0).Rows.Count = 0 Then Return CType(Year(DateAdd(DateInterval.Month, -3, Now)) & "-" & Month(DateAdd(DateInterval.Month, -3, Now)) & "-1", Date)
            Return CDate(ds.Tables(0).Rows(0).Item("recv_time"))
        Catch ex As Exception
            Return CDate("2007-01-01")
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds a date string as zero-padded "yyyy-MM-dd HH:mm:ss" by padding each part on its own.
    ''' For example, month 3 becomes "03" while 12 stays "12", and hour 7 becomes "07". The input
    ''' must be text that CDate can parse, or an InvalidCastException propagates to the caller.
    ''' </summary>
    Public Function FormatTimeStr(ByVal SendTime As String) As String
        Dim ReSet As String = Year(CDate(SendTime)) & "-" & IIf(Month(CDate(SendTime)).ToString.Length > 1, Month(CDate(SendTime)), "0" & Month(CDate(SendTime))) & "-"
        ReSet = ReSet & IIf(DateAndTime.Day(CDate(SendTime)).ToString.Length > 1, DateAndTime.Day(CDate(SendTime)), "0" & DateAndTime.Day(CDate(SendTime))) & " "
        ReSet = ReSet & IIf(Hour(CDate(SendTime)).ToString.Length > 1, Hour(CDate(SendTime)), "0" & Hour(CDate(SendTime))) & ":"
        ReSet = ReSet & IIf(Minute(CDate(SendTime)).ToString.Length > 1, Minute(CDate(SendTime)), "0" & Minute(CDate(SendTime))) & ":"
        ReSet = ReSet & IIf(Second(CDate(SendTime)).ToString.Length > 1, Second(CDate(SendTime)), "0" & Second(CDate(SendTime)))
        Return ReSet
    End Function
    ''' <summary>
    ''' Inserts one outgoing fax row with every text value single-quote-escaped. Both times are
    ''' normalised through FormatTimeStr first. send_remote always starts as '0'. caller_num comes
    ''' from Gv.Caller_num rather than from a parameter.
    ''' </summary>
    Public Function InsertSendFaxByTxt(ByVal Userid As String, ByVal FaxNum As String, ByVal Resend As String, _
    ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
    ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer, ByVal Multi_send As Integer) As Boolean
        SendTime = FormatTimeStr(SendTime)
        Submit = FormatTimeStr(Submit)
        Dim SqlStr As String = "insert into sendfax (user_id,resend_times,resend_delay,local_csid,receiver,sender,SEND_STATUS, remark2,Submit_time,Send_time,send_remote,user_file,FAX_NUM,caller_num,remote_file,fax_file,fax_pages,Multi_send) values ('" & Replace(Userid, "'", "''") & _
        "','" & Replace(Resend, "'", "''") & "','" & Replace(Delay, "'", "''") & "','" & Replace(Lcsid, "'", "''") & "','" & Replace(Receiver, "'", "''") & "','" & Replace(Sender, "'", "''") & "','" & Replace(SendStatus, "'", "''") & "','" & Replace(Pagehead, "'", "''") & "','" & Submit & "','" & _
        SendTime & "','0','" & Replace(Ufile, "'", "''") & "','" & Replace(FaxNum, "'", "''") & "','" & Replace(Gv.Caller_num, "'", "''") & "','" & Replace(Left(FaxFile, FaxFile.IndexOf(".")), "'", "''") & "_','" & Replace(FaxFile, "'", "''") & "','" & FaxPages & "','" & Multi_send & "')"
        If DbCls.OperateBySQL(Gv.dbConn, SqlStr) Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Maps a contact id to its fax number and queues one row with Multi_send 1. The Boolean result
    ''' of the insert is ignored, so True only means that no exception was thrown.
    ''' </summary>
    Public Function InsertSendFaxByName(ByVal Userid As String, ByVal FaxNum As String, ByVal Resend As String, _
   ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
   ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Try
            FaxNum = FaxCls.GetFaxNumByName(FaxNum)
            InsertSendFaxByTxt(Userid, FaxNum, Resend, Delay, Lcsid, Receiver, Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, 1)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queues one row for each address in the named group that belongs to this user. Userid is
    ''' bound to the "?" placeholder, while the group name is escaped into the SQL text. Multi_send
    ''' counts up from 20, so the first recipient gets 20, the second 21, and so on.
    ''' </summary>
    Public Function InsertSendFaxByGroup(ByVal Userid As String, ByVal GroupName As String, ByVal Resend As String, _
     ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
     ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Try
            Dim strsql As String = "select [FAX_NUM] from addrs where [COMPANY_ID]='" & Replace(GroupName, "'", "''") & "' and [USER_ID]=?"
            Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "Addr", strsql, Userid))
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                InsertSendFaxByTxt(Userid, ds.Tables(0).Rows(i).Item("FAX_NUM"), Resend, Delay, Lcsid, Receiver, Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, i + 20)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queues one row for each entry in a saved multi-address list, found by joining the list
    ''' header (matched by title and user) to its detail rows on CODE. The wait window shows
    ''' progress. Multi_send counts up from 20 as in the group version.
    ''' </summary>
    Public Function InsertSendFaxByXls(ByVal Userid As String, ByVal Title As String, ByVal Resend As String, _
     ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
     ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Dim strsql As String = "select b.FAX_NUMBER,b.contactor from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE AND A.TITLE='" & Replace(Title, "'", "''") & "' AND A.USER_ID=?"
        Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "Fax_MultiAddress_Detail", strsql, Userid))
        ' With fewer than 10 rows, WaitFrmStart returns without opening the window.
        FaxCls.WaitFrmStart(2, "正在从通讯录中导入数据, 共" & ds.Tables(0).Rows.Count & "条", ds.Tables(0).Rows.Count)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            InsertSendFaxByTxt(Userid, ds.Tables(0).Rows(i).Item("FAX_NUMBER"), Resend, Delay, Lcsid, Receiver, Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, i + 20)
            FaxCls.WaitFrmShow(2, "正在从通讯录中导入第" & (i + 1).ToString & "条 , 共" & ds.Tables(0).Rows.Count & "条", i + 1)
        Next
        FaxCls.WaitFrmEnd()
        Return True
    End Function
    ''' <summary>
    ''' Voice version of InsertSendFaxByTxt. It also sets addflag to 1 and drops the last four
    ''' characters of FaxFile instead of cutting at a dot. For example, "W58.tif" gives remote_file
    ''' "W58_" and fax_file "W58_.wav". A FaxFile shorter than four characters makes Left throw.
    ''' </summary>
    Public Function InsertSendWavByTxt(ByVal Userid As String, ByVal FaxNum As String, ByVal Resend As String, _
  ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
  ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer, ByVal Multi_send As Integer) As Boolean
        SendTime = FormatTimeStr(SendTime)
        Submit = FormatTimeStr(Submit)
        Dim SqlStr As String = "insert into sendfax (user_id,resend_times,resend_delay,local_csid,receiver,sender,SEND_STATUS, remark2,Submit_time,Send_time,send_remote,user_file,FAX_NUM,caller_num,remote_file,fax_file,fax_pages,Multi_send,addflag) values ('" & Replace(Userid, "'", "''") & _
        "','" & Replace(Resend, "'", "''") & "','" & Replace(Delay, "'", "''") & "','" & Replace(Lcsid, "'", "''") & "','" & Replace(Receiver, "'", "''") & "','" & Replace(Sender, "'", "''") & "','" & Replace(SendStatus, "'", "''") & "','" & Replace(Pagehead, "'", "''") & "','" & Submit & "','" & _
        SendTime & "','0','" & Replace(Ufile, "'", "''") & "','" & Replace(FaxNum, "'", "''") & "','" & Replace(Gv.Caller_num, "'", "''") & "','" & Replace(Left(FaxFile, Len(FaxFile) - 4), "'", "''") & "_','" & Replace(Left(FaxFile, Len(FaxFile) - 4), "'", "''") & "_.wav','" & FaxPages & "','" & Multi_send & "',1)"
        If DbCls.OperateBySQL(Gv.dbConn, SqlStr) Then Return True Else Return False
    End Function
    ''' <summary>
    ''' FaxNum here is a comma-separated list of contact ids. Each id is resolved through
    ''' GetFaxNumByName (an unknown id gives an empty number) and queued with Multi_send 20 and up.
    ''' Insert results are not checked.
    ''' </summary>
    Public Function InsertSendWavByName(ByVal Userid As String, ByVal FaxNum As String, ByVal Resend As String, _
 ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
 ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Try
            Dim tmpStr() As String = Split(FaxNum, ",")
            For i As Integer = 0 To tmpStr.Length - 1
                tmpStr(i) = FaxCls.GetFaxNumByName(tmpStr(i))
                InsertSendWavByTxt(Userid, tmpStr(i), Resend, Delay, Lcsid, Receiver, Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, i + 20)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same group expansion as InsertSendFaxByGroup, but each row is queued as a voice message.
    ''' </summary>
    Public Function InsertSendWavByGroup(ByVal Userid As String, ByVal GroupName As String, ByVal Resend As String, _
    ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
    ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Try
            Dim strsql As String = "select FAX_NUM from addrs where COMPANY_ID='" & Replace(GroupName, "'", "''") & "' and USER_ID=?"
            Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "Addr", strsql, Userid))
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                InsertSendWavByTxt(Userid, ds.Tables(0).Rows(i).Item("FAX_NUM"), Resend, Delay, Lcsid, Receiver, Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, i + 20)
            Next
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike the fax version, this one passes each entry's contactor as the receiver, so the
    ''' Receiver argument is not used.
    ''' </summary>
    Public Function InsertSendWavByXls(ByVal Userid As String, ByVal Title As String, ByVal Resend As String, _
ByVal Delay As String, ByVal Lcsid As String, ByVal Receiver As String, ByVal Sender As String, _
ByVal SendStatus As String, ByVal Pagehead As String, ByVal Submit As String, ByVal SendTime As String, ByVal Ufile As String, ByVal FaxFile As String, ByVal FaxPages As Integer) As Boolean
        Dim strsql As String = "select b.FAX_NUMBER,b.contactor from Fax_Multi_Addrs AS A,Fax_MultiAddress_Detail AS B where A.CODE=B.CODE AND A.TITLE='" & Replace(Title, "'", "''") & "' AND A.USER_ID=?"
        Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "Addr", strsql, Userid))
        FaxCls.WaitFrmStart(2, "正在从通讯录中导入数据, 共" & ds.Tables(0).Rows.Count & "条", ds.Tables(0).Rows.Count)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            InsertSendWavByTxt(Userid, ds.Tables(0).Rows(i).Item("FAX_NUMBER"), Resend, Delay, Lcsid, ds.Tables(0).Rows(i).Item("contactor"), Sender, SendStatus, Pagehead, Submit, SendTime, Ufile, FaxFile, FaxPages, i + 20)
            FaxCls.WaitFrmShow(2, "正在从通讯录中导入第" & (i + 1).ToString & "条 , 共" & ds.Tables(0).Rows.Count & "条", i + 1)
        Next
        FaxCls.WaitFrmEnd()
        Return True
    End Function
    ''' <summary>
    ''' Looks up the fax number for a contact id among the current Gv.UserId's addresses, not those
    ''' of any user passed by the caller. If several rows match it returns the first, and if none
    ''' match it returns "".
    ''' </summary>
    Public Function GetFaxNumByName(ByVal UName As String) As String
        Dim strsql As String = "select [FAX_NUM] FROM ADDRs WHERE [CONTACTOR_ID]='" & Replace(UName, "'", "''") & "' and [USER_ID]=?"
        Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "ADDRS", strsql, Gv.UserId))
        If ds.Tables(0).Rows.Count > 0 Then
            Return CType(ds.Tables(0).Rows(0).Item("FAX_NUM"), String)
        End If
        Return ""
    End Function
    ''' <summary>
    ''' True when a recvfax row with this MSGID exists. Query errors also give False, so a failed
    ''' lookup looks the same as a missing row.
    ''' </summary>
    Public Function InRecvFax(ByVal aId As Integer) As Boolean
        Dim ds As New DataSet
        Try
            Dim strsql As String = "select [FOLDER_ID] from recvfax where [MSGID]=" & aId
            ds = (DbCls.GetDataSetbySql(Gv.dbConn, "recvfax", strsql))
            If ds.Tables(0).Rows.Count = 0 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Needs both the User_id and passwd rows in faxpara. It returns -1 if the table or either row
    ''' is missing, and 0 or 1 from the comparison block.
    ''' </summary>
    Public Function CheckUserid() As Integer
        Dim userDs As DataSet
        Dim ds As New DataSet
        Dim flag As Integer = -1
        ds = (DbCls.GetDataSetbySql(Gv.dbConn, "faxpara", "select * from faxpara "))
        If ds.Tables("faxpara").Rows.Count <> 0 Then
            Dim pvUserid As DataRow()
            Dim Useridstr As String
            pvUserid = ds.Tables("faxpara").Select("pname='User_id'")
            If pvUserid.Length <> 0 Then
                Useridstr = Trim(pvUserid(0).Item("pvalue").ToString)
                Dim pvpasswd() As DataRow = ds.Tables("faxpara").Select("pname='passwd'")
                If pvpasswd.Length <> 0 Then
                    Dim passwdStr As String = Trim(pvpasswd(0).Item("pvalue").ToString)
                    Try
                        If userDs.Tables.Count = 0 Then Return 0
                        If userDs.Tables("userid").Rows(0).Item("user_id") <> Useridstr Or userDs.Tables("userid").Rows(0).Item("passwd") <> passwdStr Then Return 0
                        Gv.UserId = Useridstr
                        Gv.Passwd = passwdStr
                        flag = 1
                    Catch ex As Exception
                        MessageBox.Show("验证用户出错，请重试。", MSGBOXTITLE, MessageBoxButtons.OK)
                    End Try

                End If
            End If
        End If
        Return flag
    End Function
    ''' <summary>
    ''' Returns the stored value for a setting name, or "" when the name is missing or the query
    ''' fails. Callers therefore cannot tell a missing setting from an empty one.
    ''' </summary>
    Public Function GetPara(ByVal aName As String) As String
        Dim ds As New DataSet
        Try
            Dim strsql As String = "select [pvalue] from faxpara where [pname]='" & Replace(aName, "'", "''") & "'"
            ds = (DbCls.GetDataSetbySql(Gv.dbConn, "faxpara", strsql))
            If ds.Tables(0).Rows.Count = 0 Then Return ""
            Return ds.Tables(0).Rows(0).Item("pvalue").ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Upsert. It looks the name up first, then inserts it if absent or updates it if present. It
    ''' returns True only when that write reports success.
    ''' </summary>
    Public Function SavePara(ByVal aName As String, ByVal aValue As String) As Boolean
        Dim bOk As Boolean = False
        Try
            Dim strsql As String = "select [pvalue] from faxpara where [pname]='" & Replace(aName, "'", "''") & "'"
            Dim ds As DataSet = (DbCls.GetDataSetbySql(Gv.dbConn, "faxpara", strsql))
            If ds.Tables(0).Rows.Count = 0 Then
                strsql = "insert into faxpara ([pname],[pvalue]) values ('" & Replace(aName, "'", "''") & "','" & Replace(aValue, "'", "''") & "')"
            Else
                strsql = "update faxpara set [pvalue] ='" & Replace(aValue, "'", "''") & "' where [pname]='" & Replace(aName, "'", "''") & "'"
            End If
            If DbCls.OperateBySQL(Gv.dbConn, strsql) Then bOk = True
        Catch ex As Exception
            bOk = False
        End Try
        Return bOk
    End Function
    Public Function AutoLogin() As Integer
        ' autoLoginFlag is a String, so -1 becomes "-1" and is overwritten at once. Only a stored value of
        ' exactly "1" logs in automatically.
        Dim autoLoginFlag As String = -1
        autoLoginFlag = GetPara("autologin")
        Dim vUserd As String = GetPara("user_id")
        Dim vPwd As String = GetPara("Passwd")
        Dim entCode As String = GetPara("CompanyNo")
        ' Builds the caller number as "line,extension" when an extension is stored. For example,
        ' line "8001" with extension "12" gives "8001,12", and with no extension it gives just
        ' "8001".
        Dim CallNum As String = IIf(Len(GetPara("extension")) > 0, GetPara("line_num") & "," & GetPara("extension"), GetPara("line_num"))
        Dim iResult As Integer
        ' Proxy settings are loaded whether or not auto-login is on.
        GetProxySetting()
        If autoLoginFlag = "1" Then
            Gv.UserId = vUserd
            Gv.Passwd = vPwd
            Gv.EntCode = entCode
            Gv.Caller_num = CallNum
            Gv.IsLogin = True
            iResult = 1
        Else
            iResult = 0
        End If
        ' Gv.AutoLogin records the result (1 or 0) so that other code can check how the session
        ' began.
        Gv.AutoLogin = iResult
        Dim pathStr As String = GetPara("filepath")
        ' On a hard-disk setup, a stored filepath moves the working root to <filepath>\faxdir, and
        ' each subfolder the rest of the class uses is created there. On a removable drive the
        ' root chosen by CheckDirectory is kept.
        If CurCarrier = Carrier.HardDisk And Len(pathStr) > 0 Then
            Try
                Gv.SysFilePath = pathStr & "\faxdir"
                ProcDirectory(Gv.SysFilePath)
                ProcDirectory(Gv.SysFilePath & "\sendb")
                ProcDirectory(Gv.SysFilePath & "\send")
                ProcDirectory(Gv.SysFilePath & "\recv")
                ProcDirectory(Gv.SysFilePath & "\temp")
                ProcDirectory(Gv.SysFilePath & "\excel")
            Catch ex As Exception
                Gv.SysFilePath = My.Application.Info.DirectoryPath + "\faxdir"
            End Try
        End If
        Try
            ' If assigning the stored text fails, 300 is used instead.
            Gv.ConnServer = GetPara("connserver")
        Catch ex As Exception
            Gv.ConnServer = 300
        End Try
        Return iResult
    End Function
    ''' <summary>
    ''' Loads the saved user id and password into Gv and, when the server can be reached, checks
    ''' them with FaxXml.GetUserInfo. It returns 1 for a non-empty user id, 0 for an empty one, and
    ''' -1 when a row is missing or the remote check fails.
    ''' </summary>
    Public Function GetUserid() As Integer
        Dim ds As New DataSet
        Dim flag As Integer = -1
        ds = (DbCls.GetDataSetbySql(Gv.dbConn, "faxpara", "select * from faxpara "))
        If ds.Tables("faxpara").Rows.Count <> 0 Then
            Dim pvUserid As DataRow()
            Dim Useridstr As String
            pvUserid = ds.Tables("faxpara").Select("pname='User_id'")
            If pvUserid.Length <> 0 Then
                Useridstr = Trim(pvUserid(0).Item("pvalue").ToString)
                Dim pvpasswd() As DataRow = ds.Tables("faxpara").Select("pname='passwd'")
                If pvpasswd.Length <> 0 Then
                    Dim passwdStr As String = Trim(pvpasswd(0).Item("pvalue").ToString)
                    Gv.UserId = Useridstr
                    Gv.Passwd = passwdStr
                    ' When Gv.CanServer is False the remote check is skipped, so the stored
                    ' credentials are accepted offline.
                    If Not Gv.CanServer OrElse FaxXml.GetUserInfo(Gv.UserId, Gv.Passwd) Then
                        ' The connserver and line_num rows must exist here, because cp(0) on an
                        ' empty result throws IndexOutOfRangeException to the caller.
                        Dim cp() As DataRow = ds.Tables("faxpara").Select("pname='connserver'")
                        Gv.ConnServer = cp(0).Item("pvalue")
                        ' A stored 0 falls back to 300, the same default that AutoLogin uses.
                        If Gv.ConnServer = 0 Then Gv.ConnServer = 300
                        cp = ds.Tables("faxpara").Select("pname='line_num'")
                        Gv.Caller_num = cp(0).Item("pvalue").ToString
                        If Gv.UserId = "" Then Return 0 Else Return 1
                    End If
                End If
            End If
        End If
        Return flag
    End Function

    Public Function UpdatePara(ByVal aName As String, ByVal aValue As String) As Boolean
        Dim ds As New DataSet
        Dim result As Boolean = False
        ds = (DbCls.GetDataSetbySql(Gv.dbConn, "faxpara", "select * from faxpara "))
        Return result
    End Function

    ''' <summary>
    ''' Reserves the next send number by reading recordnum.sendnum and then incrementing it. It
    ''' returns the value read before the increment with a "W" prefix. For example, if the counter
    ''' holds 57, the name is "W57" and the table then holds 58. An empty result means there is no
    ''' counter row, the update failed, or the query threw.
    ''' </summary>
    Public Function GetFaxFileName() As String
        Try
            Dim strsql As String = "select sendnum from recordnum"
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "recordnum", strsql)
            If ds.Tables(0).Rows.Count = 0 Then Return ""
            Dim pnum As Long = CType(ds.Tables(0).Rows(0).Item("sendnum"), Long)
            strsql = "update recordnum set [sendnum]=[sendnum]+1"
            If DbCls.OperateBySQL(Gv.dbConn, strsql) Then Return "W" & pnum Else Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Uploads every row waiting with status 9. A successful upload becomes status 11 with
    ''' failed_reason 0, and a failed one becomes 13 with failed_reason 2. It returns True whenever
    ''' there were rows to process, whatever each upload's outcome.
    ''' </summary>
    Public Function SendFaxINdb() As Boolean
        Dim ds As DataSet
        Dim i As Integer
        Dim isBack As Boolean = False
        Dim pid As Long
        Dim sql As String
        ds = (DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where send_status= 9"))
        If ds.Tables("sendfax").Rows.Count <> 0 Then
            For i = 0 To (ds.Tables("sendfax").Rows.Count - 1)
                FaxCls.ThreadFaxShowMessage("正在上传" & i + 1 & "/" & ds.Tables("sendfax").Rows.Count & "个传真...")
                ' pid is passed by value, so the server id reaches the database only through
                ' SendFaxToServer's own update.
                If SendFaxToServer(ds.Tables(0).Rows(i).Item("id"), pid) Then
                    sql = "update sendfax set send_status=11 ,failed_reason=0  where id =" & ds.Tables(0).Rows(i).Item("id")
                Else
                    sql = "update sendfax set send_status=13 ,failed_reason=2  where id =" & ds.Tables(0).Rows(i).Item("id")
                End If
                FaxCls.ThreadFaxShowMessage("正在更新发送状态...")
                ' Polling runs before this row's own status update, so it refreshes rows marked 11
                ' by earlier iterations or earlier runs.
                FaxCls.UpdSendFaxStatus()
                DbCls.OperateBySQL(Gv.dbConn, sql)
            Next
            isBack = True
        End If
        Return isBack
    End Function
    ''' <summary>
    ''' Gets the server's list of received faxes, downloads each file into the recv folder, and
    ''' inserts a recvfax row for each download that succeeds. The stored fax_file gets ".tif"
    ''' appended to match the saved file name.
    ''' </summary>
    Public Function RecvFaxInServer() As Boolean
        Dim ds As DataSet
        Dim i As Integer
        Dim isOk As Boolean = False
        ds = FaxXml.GetRecvFaxList()
        If ds.Tables(0).Rows.Count <> 0 Then
            For i = 0 To (ds.Tables(0).Rows.Count - 1)
                If GetRemoteRecvFile(ds.Tables(0).Rows(i).Item("fax_file"), ds.Tables(0).Rows(i).Item("recv_time")) Then
                    Dim strsql As String = "INSERT INTO recvfax(USER_ID, FAX_FILE, RECV_TIME, LINE_NUM, EXTENSION, CALLER_ID, RECV_PAGES, REMOTE_CSID) VALUES('"
                    With ds.Tables(0)
                        strsql = strsql _
                            & Replace(.Rows(i).Item("USER_ID").ToString, "'", "''") & "', '" _
                            & Replace(.Rows(i).Item("fax_file").ToString, "'", "''") & ".tif','" _
                            & Replace(.Rows(i).Item("RECV_TIME").ToString, "'", "''") & "', '" _
                            & Replace(.Rows(i).Item("LINE_NUM").ToString, "'", "''") & "', '" _
                            & Replace(.Rows(i).Item("EXTENSION").ToString, "'", "''") & "', '" _
                            & Replace(.Rows(i).Item("CALLER_ID").ToString, "'", "''") & "','" _
                            & Replace(.Rows(i).Item("RECV_PAGES").ToString, "'", "''") & "',' " & _
                            Replace(.Rows(i).Item("REMOTE_CSID").ToString, "'", "''") & "') "
                    End With
                    ' isOk is overwritten on every downloaded row, so the return value reflects
                    ' only the last insert attempted. Gv.NewRecvFlag, however, stays True once any
                    ' insert succeeds.
                    isOk = DbCls.OperateBySQL(Gv.dbConn, strsql)
                    Gv.NewRecvFlag = Gv.NewRecvFlag Or isOk
                End If
            Next
        End If
        Return isOk
    End Function
    ''' <summary>
    ''' For each row already uploaded (status 11 or 111), asks the server for the status of its
    ''' send_id and copies that status onto the local row. Rows the server does not report on are
    ''' left as they are.
    ''' </summary>
    Public Function UpdSendFaxStatus() As Boolean
        Dim ds As DataSet
        Dim ds2 As New DataSet
        Dim i As Integer
        Dim isBack As Boolean = False
        Dim sql As String
        ds = (DbCls.GetDataSetbySql(Gv.dbConn, "Sendfax", "select * from sendfax where send_status= 11 or send_status= 111"))
        If ds.Tables("sendfax").Rows.Count <> 0 Then
            For i = 0 To (ds.Tables("sendfax").Rows.Count - 1)
                ds2 = FaxXml.GetFaxStatus(ds.Tables(0).Rows(i).Item("send_id").ToString)
                If ds2.Tables(0).Rows.Count > 0 Then
                    sql = "update sendfax set send_status=" & ds2.Tables(0).Rows(0).Item("send_status") & " where id =" & ds.Tables(0).Rows(i).Item("id")
                    DbCls.OperateBySQL(Gv.dbConn, sql)
                End If
                ' Clears the reused DataSet before the next row's lookup.
                ds2.Clear()
            Next
        End If
        Return isBack
    End Function

    Public Function CheckVer(ByVal ServerVersion As String) As Boolean
        Dim tmpver() As String = Split(CLIENT_VERSION, ".")
        Dim tmpServer() As String = Split(ServerVersion, ".")
        If tmpServer.Length <> 4 Then Return False
        For i As Integer = 0 To 3
            If CType(tmpver(i), Integer) < CType(tmpServer(i), Integer) Then
                Gv.NewVer = 1
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Gives a form the splash screen's background color and the logo icon, then repaints it. Only
    ''' the form's direct child controls are recolored; controls nested inside containers are not.
    ''' An error, such as a missing icon file, is swallowed.
    ''' </summary>
    Public Function InitBackColor(ByVal aForm As Form) As Boolean
        Try
            Dim backcolor As Color = frmSplash.BackColor
            aForm.BackColor = backcolor
            aForm.Icon = New Icon(LOGO_PATH & LOGO_ONLINE)
            aForm.Refresh()
            For i As Integer = 0 To aForm.Controls.Count - 1
                aForm.Controls(i).BackColor = backcolor
                aForm.Controls(i).Refresh()
            Next
            Exit Function
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Uploads one sendfax row, found by its id, together with the converted file of the same name
    ''' from the sendb folder. If that file is missing, the buffer stays Nothing and the row is
    ''' still passed to FaxXml.SingleSend.
    ''' </summary>
    Function SendFaxToServer(ByVal rowId As Long, ByVal sendId As Long) As Boolean
        Try
            SendFaxToServer = False
            Dim Faxds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where id=" & rowId)
            ' An unknown row id returns False at once.
            If Faxds.Tables("sendfax").Rows.Count = 0 Then Exit Function
            Dim converFile As String = Gv.SysFilePath & "\sendb\" & Faxds.Tables("sendfax").Rows(0).Item("fax_file")

            Dim strsql As String
            Dim userfile As String
            Dim upFilebuf() As Byte = Nothing
            If File.Exists(converFile) Then
                Dim fs As FileStream
                fs = File.OpenRead(converFile)
                ' The buffer is sized to the file's length and filled in a single Read. The
                ' MemoryStream round trip then produces an array with the same bytes.
                ReDim upFilebuf(fs.Length - 1)
                fs.Read(upFilebuf, 0, fs.Length)
                Dim memStream As New MemoryStream()
                memStream.Write(upFilebuf, 0, fs.Length)
                upFilebuf = memStream.ToArray()
                fs.Close()
            End If

            userfile = Trim(Faxds.Tables("sendfax").Rows(0).Item("user_file").ToString)
            sendId = FaxXml.SingleSend(Faxds.Tables("sendfax").Rows(0), upFilebuf)
            ' DoEvents lets the UI repaint between the upload and the database update, since this
            ' runs on the caller's thread.
            Application.DoEvents()
            ' Only a positive sendId is stored as send_id, and only then is True returned. Otherwise
            ' the result stays False.
            If sendId > 0 Then
                strsql = "update sendfax set send_id =" & sendId & " where id =" & rowId
                DbCls.OperateBySQL(Gv.dbConn, strsql)
                Application.DoEvents()
                SendFaxToServer = True
            End If
        Catch ex As Exception
            MessageBox.Show("发送出现错误：" & ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Function

    ''' <summary>
    ''' aType 2 opens the wait form with a progress bar whose maximum is MaxValue. Any other type
    ''' shows only the text. Small jobs of type 2, under 10 items, show nothing at all. UI errors
    ''' are swallowed.
    ''' </summary>
    Public Sub WaitFrmStart(ByVal aType As Integer, ByVal Msg As String, ByVal MaxValue As Integer)
        Try
            If aType = 2 And MaxValue < 10 Then Exit Sub

            FrmWait.StartPosition = FormStartPosition.CenterScreen
            FrmWait.Show()
            FrmWait.Label2.Text = Msg
            FrmWait.Refresh()
            If aType = 2 Then
                FrmWait.PrBar.Maximum = MaxValue
                FrmWait.PrBar.Visible = True
            Else
                FrmWait.PrBar.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Updates the wait text and, for type 2, the bar position. MaxValue here is the current
    ''' position, which must stay between 0 and the maximum set in WaitFrmStart, or the exception is
    ''' swallowed.
    ''' </summary>
    Public Sub WaitFrmShow(ByVal aType As Integer, ByVal Msg As String, ByVal MaxValue As Integer)
        Try
            FrmWait.Label2.Text = Msg
            FrmWait.Refresh()
            If aType = 2 Then
                FrmWait.PrBar.Value = MaxValue
                FrmWait.PrBar.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub WaitFrmEnd()
        Try
            FrmWait.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Downloads a received fax by its server name and writes it as &lt;name&gt;.tif in the recv
    ''' folder, replacing any file of that name because FileMode.Create overwrites. The file path is
    ''' computed from the executable path for the progress message, then replaced by the recv path.
    ''' </summary>
    Function GetRemoteRecvFile(ByVal FileName As String, ByVal recvTime As String) As Boolean
        Dim filePath As String
        Dim upFilebuf() As Byte = FaxXml.GetRecvFaxFile(FileName)
        Dim NewfileName As String = ""
        filePath = Application.ExecutablePath
        FileName = FileName + ".tif"
        FaxCls.ThreadFaxShowMessage("正在下载文件文件 " & filePath)
        filePath = GeCls.StrGetLastStrInStr(filePath, NewfileName, "\")
        filePath = Gv.SysFilePath + "\recv\" + FileName
        Try
            ' If the download returned Nothing, the MemoryStream constructor throws and the method
            ' returns False.
            Dim memStream As New MemoryStream(upFilebuf)
            Dim fStream As FileStream = New FileStream(filePath, FileMode.Create)
            memStream.WriteTo(fStream)
            memStream.Close()
            fStream.Close()
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Calls a SOAP method with no generated proxy ahead of time. It downloads the service
    ''' description, generates proxy code into strNamespace, compiles it in memory, and then creates
    ''' the class by name (ignoring case) and invokes the method with args by reflection.
    ''' </summary>
    Public Function InvokeWebServices(ByVal strUrl As String, ByVal strNamespace As String, ByVal strClassNmae As String, ByVal strMethodName As String, ByVal args() As Object) As Object
        Try
            Dim wc As New System.Net.WebClient()
            strUrl = ""
            Dim stm As System.IO.Stream = wc.OpenRead(strUrl)
            Dim sd As ServiceDescription = ServiceDescription.Read(stm)
            Dim sdi As ServiceDescriptionImporter = New ServiceDescriptionImporter()
            sdi.AddServiceDescription(sd, "", "")
            Dim cn As CodeNamespace = New CodeNamespace(strNamespace)
            Dim ccu As CodeCompileUnit = New CodeCompileUnit()
            ccu.Namespaces.Add(cn)
            sdi.Import(cn, ccu)
            Dim icc As ICodeCompiler = (New Microsoft.VisualBasic.VBCodeProvider()).CreateCompiler()
            Dim cp As CompilerParameters = New CompilerParameters()
            cp.GenerateInMemory = True
            cp.ReferencedAssemblies.Add("System.dll")
            cp.ReferencedAssemblies.Add("System.XML.dll")
            cp.ReferencedAssemblies.Add("System.Web.Services.dll")
            cp.ReferencedAssemblies.Add("System.Data.dll")
            Dim cr As CompilerResults = icc.CompileAssemblyFromDom(cp, ccu)
            ' All compiler errors are joined, one per line, into a single exception message.
            If cr.Errors.HasErrors Then
                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
                For Each ce As CompilerError In cr.Errors
                    sb.Append(ce.ToString())
                    sb.Append(System.Environment.NewLine)
                Next
                Throw New Exception(sb.ToString())
            End If
            Dim objAssembly As System.Reflection.Assembly = cr.CompiledAssembly
            Dim t As Type = objAssembly.GetType(strNamespace & "." & strClassNmae, True, True)
            Dim obj As Object = Activator.CreateInstance(t)
            Dim mi As System.Reflection.MethodInfo = t.GetMethod(strMethodName)
            Return mi.Invoke(obj, args)
        Catch ex As Exception
            ' MethodInfo.Invoke wraps errors from the called method in TargetInvocationException,
            ' so the inner message is rethrown with its stack trace attached. Other errors (download,
            ' compile) have no inner exception and are rethrown with their own.
            Throw New Exception(If(ex.InnerException, ex).Message, New Exception(If(ex.InnerException, ex).StackTrace))
        End Try
    End Function

    ''' <summary>
    ''' Maps a server status code to its display text. The string FlagID is compared against numeric
    ''' cases, so it must be numeric text or the comparison throws. Codes 9, 24, 25 to 29, 40, 41
    ''' and any code not listed all give "".
    ''' </summary>
    Public Function GetFaxStatusStr(ByVal FlagID As String) As String
        Dim SendStatusStr As String = ""
        Select Case FlagID
            Case 1
                SendStatusStr = "无法转换"
            Case 2
                SendStatusStr = "正在同步"
            Case 3
                SendStatusStr = "转换to发送(未能发送)"
            Case 4
                SendStatusStr = "处理完毕"
            Case 5
                SendStatusStr = "等待处理"
            Case 6
                SendStatusStr = "文件不存在"
            Case 7
                SendStatusStr = "页数超限"
            Case 8
                SendStatusStr = "正在处理"
            Case 9
                SendStatusStr = ""
            Case 10
                SendStatusStr = "余额不足"
            Case 20
                SendStatusStr = "等待发送"
            Case 21
                SendStatusStr = "正在发送"
            Case 22
                SendStatusStr = "发送失败"
            Case 23
                SendStatusStr = "未能发送"
            Case 24
                SendStatusStr = ""
            Case 25, 26, 27, 28, 29
            Case 30
                SendStatusStr = "线路忙"
            Case 31
                SendStatusStr = "无人接听"
            Case 32
                SendStatusStr = "对方挂断"
            Case 33
                SendStatusStr = "信号中断"
            Case 34
                SendStatusStr = "号码未接通"
            Case 35
                SendStatusStr = "号码不存在"
            Case 36
                SendStatusStr = "发送失败"
            Case 37
                SendStatusStr = "发送失败"
            Case 40
                SendStatusStr = ""
            Case 41
                SendStatusStr = ""
            Case 100
                SendStatusStr = "发送成功"
        End Select
        Return SendStatusStr
    End Function
    ''' <summary>
    ''' Maps local send_status codes, compared as strings, to display text. Select Case runs only
    ''' the first matching Case, so for "9", "10", "27" and "100" the earlier entries decide the
    ''' text and the later ones have no effect.
    ''' </summary>
    Public Function GetSendStatusStr(ByVal FlagID As String) As String
        Dim SendStatusStr As String = ""
        Select Case FlagID
            Case "100"
                SendStatusStr = "发送成功"
            Case "111"
                SendStatusStr = "等待转换"
            Case "112"
                SendStatusStr = "等待上传"
            Case "109"
                SendStatusStr = "等待转换"
            Case "108"
                SendStatusStr = "等待上传"
            Case "11"
                SendStatusStr = "正在发送"
            Case "10"
                SendStatusStr = "等待重发"
            Case "9"
                SendStatusStr = "等待发送"
            Case "27"
                SendStatusStr = "失败已重发"
            Case "13"
                SendStatusStr = "发送失败"
            Case "1"
                SendStatusStr = "无法转换"
            Case "2"
                SendStatusStr = "正在同步"
            Case "3"
                SendStatusStr = "转换to发送(未能发送)"
            Case "4"
                SendStatusStr = "处理完毕"
            Case "5"
                SendStatusStr = "等待处理"
            Case "6"
                SendStatusStr = "文件不存在"
            Case "7"
                SendStatusStr = "页数超限"
            Case "8"
                SendStatusStr = "正在处理"
            Case "9"
                SendStatusStr = ""
            Case "10"
                SendStatusStr = "余额不足"
            Case "20"
                SendStatusStr = "等待发送"
            Case "21"
                SendStatusStr = "正在发送"
            Case "22"
                SendStatusStr = "发送失败"
            Case "23"
                SendStatusStr = "未能发送"
            Case "24"
                SendStatusStr = ""
            Case "25", "26", "27", "28", "29"
            Case "30"
                SendStatusStr = "线路忙"
            Case "31"
                SendStatusStr = "无人接听"
            Case "32"
                SendStatusStr = "对方挂断"
            Case "33"
                SendStatusStr = "信号中断"
            Case "34"
                SendStatusStr = "号码未接通"
            Case "35"
                SendStatusStr = "号码不存在"
            Case "36"
                SendStatusStr = "发送失败"
            Case "37"
                SendStatusStr = "发送失败"
            Case "40"
                SendStatusStr = ""
            Case "41"
                SendStatusStr = ""
            Case "100"
                SendStatusStr = "发送成功"
            Case "200"
                SendStatusStr = "发送失败"
        End Select
        Return SendStatusStr
    End Function

    ''' <summary>
    ''' Sets the proxy server and port through the WMI Win32_Proxy class by calling SetProxySetting
    ''' on each instance the query returns. WMI errors are not caught here.
    ''' </summary>
    Public Sub SetProxy(ByVal strAddress As String, ByVal intPort As Integer)
        Dim mSearcher As New Management.ManagementObjectSearcher("SELECT * FROM WIN32_PROXY")
        Dim mParam As Management.ManagementBaseObject
        Dim mObj As Management.ManagementObject
        For Each mObj In mSearcher.Get
            mParam = mObj.GetMethodParameters("SetProxySetting")
            mParam.SetPropertyValue("ProxyServer", strAddress)
            mParam.SetPropertyValue("ProxyPortNumber", intPort)
            mObj.InvokeMethod("SetProxySetting", mParam, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Asks the shell to "open" the target with its default handler, for example a browser for a
    ''' URL. The window handle is zero and show command 5 is SW_SHOW.
    ''' </summary>
    Public Sub CallShellExecute(ByVal Url As String)

        Dim hWnd As IntPtr
        Dim operation As String = "open"
        Dim directory As String = ""
        Dim parameters As String = ""
        ShellExecute(hWnd, operation, Url, parameters, directory, 5)
    End Sub
    ''' <summary>
    ''' Reads the print ini file from the application folder, changes its exefilename line to this
    ''' installation's clientprint.exe and its autosavedir line to a SmartPrint folder under the fax
    ''' root, and writes the result into the Windows folder. It returns True on success and the
    ''' default False when any step throws.
    ''' </summary>
    Public Function WritePrintIni() As Boolean

        ' The buffer holds at most 201 lines, and a longer file throws during the read.
        Dim tmpStr(200) As String
        Dim iTmp As Integer = 0
        Try
            Dim ConfigPath As String = Gv.SysApppath & "\SmartFaxPrint.ini"
            Dim myConfigfile As New StreamReader(ConfigPath, System.Text.Encoding.Default)
            While myConfigfile.Peek > 0
                tmpStr(iTmp) = myConfigfile.ReadLine()
                iTmp = iTmp + 1
            End While
            myConfigfile.Close()
            myConfigfile = Nothing

            ' This takes the first two parts of the system directory, for example
            ' "C:\Windows\System32" gives "C:" and "Windows". Mono has no system directory; there the
            ' Windows folder is the one kernel32's GetWindowsDirectory names.
            Dim TmpFile() As String = Split(IIf(Environment.SystemDirectory = "", WindowsDirectory() & "\", Environment.SystemDirectory), "\")
            ConfigPath = TmpFile(0) & "\" & TmpFile(1) & "\SmartFaxPrint.ini"

            Dim NewConfigfile As New StreamWriter(ConfigPath, False)

            Dim maxi As Integer = iTmp
            For iTmp = 0 To maxi
                If InStr(tmpStr(iTmp), "exefilename=") > 0 Then
                    tmpStr(iTmp) = "exefilename=" & Gv.SysApppath & "\clientprint.exe"
                End If
                If InStr(tmpStr(iTmp), "autosavedir=") > 0 Then
                    tmpStr(iTmp) = "autosavedir=" & Gv.SysFilePath & "\SmartPrint"
                    ' The save folder is created as soon as its line is rewritten, so the print
                    ' tool finds it in place.
                    If Not Directory.Exists(tmpStr(iTmp).Split("=")(1)) Then
                        Directory.CreateDirectory(tmpStr(iTmp).Split("=")(1))
                    End If
                End If
                NewConfigfile.WriteLine(tmpStr(iTmp))
                NewConfigfile.Flush()
            Next
            NewConfigfile.Close()
            NewConfigfile = Nothing
            Return True
        Catch ex As Exception
        End Try

    End Function
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As StringBuilder, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Fills a 260-character buffer (MAX_PATH) from GetWindowsDirectory and returns the text up to
    ''' the terminating null.
    ''' </summary>
    Private Function WindowsDirectory() As String
        Dim buf As New StringBuilder(260)
        GetWindowsDirectory(buf, buf.Capacity)
        Return buf.ToString
    End Function
    ''' <summary>
    ''' Appends an entry to log.txt in the current working directory, then echoes the whole log to
    ''' the console. The cost grows as the file grows.
    ''' </summary>
    Public Shared Sub WriteLog(ByVal str As String)
        Using w As StreamWriter = File.AppendText("log.txt")
            Log(str, w)
            ' Close the writer and underlying file.
            w.Close()
        End Using

        ' Open and read the file.
        Using r As StreamReader = File.OpenText("log.txt")
            DumpLog(r)
        End Using
    End Sub

    ''' <summary>
    ''' Each entry is a blank line, a "Log Entry" line with the time and date, the message on a "
    ''' :" line, and a dashed separator. The caller owns the writer, and this method only flushes
    ''' it.
    ''' </summary>
    Public Shared Sub Log(ByVal logMessage As String, ByVal w As TextWriter)
        ' Write a message to the file, including the time  and date.
        w.Write(ControlChars.CrLf & "Log Entry : ")
        w.WriteLine("{0} {1}", DateTime.Now.ToLongTimeString(), DateTime.Now.ToLongDateString())

        ' Write the log message.

        w.WriteLine("  :")
        w.WriteLine("  :{0}", logMessage)

        ' Add a separator.
        w.WriteLine("-------------------------------")

        ' Update the log.
        w.Flush()
    End Sub

    ''' <summary>
    ''' Picks where the fax files and database live. If the USB helper reports a device, everything
    ''' goes under \ZenroRel on that device's drive and CurCarrier becomes UDisk. Otherwise the
    ''' common application data folder is used and CurCarrier becomes HardDisk. In both cases the
    ''' subfolders are created and the template database is copied in if absent.
    ''' </summary>
    Public Sub CheckDirectory()
        '备用
        Dim myinfos As DriveInfo() = DriveInfo.GetDrives()
        Dim aOBJ As Integer = UDLL_CreateCUSBDevice()
        If UDLL_DeviceExist(aOBJ) Then
            '有U盘
            Dim aDev As Char
            Dim aLableDev As Char

            UDLL_GetDriveLetter(aOBJ, 0, aDev)
            ' The letter returned for type 1 is the one used as the root below.
            UDLL_GetDriveLetter(aOBJ, 1, aLableDev)

            Gv.SysFilePath = aLableDev & ":" & "\ZenroRel\faxdir"
            Gv.DataBaseFile = aLableDev & ":" & "\ZenroRel\zenrorel.mdb"
            ProcDirectory(Gv.SysFilePath)
            ProcDirectory(Gv.SysFilePath & "\sendb")
            ProcDirectory(Gv.SysFilePath & "\send")
            ProcDirectory(Gv.SysFilePath & "\recv")
            ProcDirectory(Gv.SysFilePath & "\temp")
            ProcDirectory(Gv.SysFilePath & "\excel")

            ' An existing database is never overwritten, so the user's data survives restarts.
            If Not File.Exists(Gv.DataBaseFile) Then
                FileCopy(My.Application.Info.DirectoryPath + "\zenrorel.mdb", Gv.DataBaseFile)
            End If

            Gv.SysApppath = My.Application.Info.DirectoryPath
            CurCarrier = Carrier.UDisk

        Else
            '没有 U 盘
            Gv.SysFilePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZenroRel\faxdir"
            ProcDirectory(Gv.SysFilePath)
            ProcDirectory(Gv.SysFilePath & "\sendb")
            ProcDirectory(Gv.SysFilePath & "\send")
            ProcDirectory(Gv.SysFilePath & "\recv")
            ProcDirectory(Gv.SysFilePath & "\temp")
            ProcDirectory(Gv.SysFilePath & "\excel")

            Gv.DataBaseFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZenroRel\zenrorel.mdb"
            If Not File.Exists(Gv.DataBaseFile) Then
                FileCopy(My.Application.Info.DirectoryPath + "\zenrorel.mdb", Gv.DataBaseFile)
            End If

            Gv.SysApppath = My.Application.Info.DirectoryPath
            CurCarrier = Carrier.HardDisk
        End If
        ' The device handle is released on both paths.
        UDLL_DestroyCUSBDevice(aOBJ)
    End Sub

    ''' <summary>
    ''' Creates the folder if needed. It returns True when the folder exists or was created, and
    ''' False when creating it throws. Callers in this class ignore the result.
    ''' </summary>
    Public Function ProcDirectory(ByVal dirPath) As Boolean
        Try
            If Not Directory.Exists(dirPath) Then
                Directory.CreateDirectory(dirPath)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes each line to the console until ReadLine returns Nothing, then closes the reader it
    ''' was given.
    ''' </summary>
    Public Shared Sub DumpLog(ByVal r As StreamReader)
        ' While not at the end of the file, read and write lines.
        Dim line As String
        line = r.ReadLine()
        Do Until line Is Nothing
            Console.WriteLine(line)
            line = r.ReadLine()
        Loop

        ' Close the stream.
        r.Close()
    End Sub

    ''' <summary>
    ''' Builds the shared WebProxy from the proxy settings in faxpara. Credentials are attached only
    ''' when a user name is stored. With no proxy server set, or when any step throws (for example,
    ''' a port that is not a number), WebProxy becomes Nothing, which means a direct connection.
    ''' </summary>
    Public Sub GetProxySetting()
        Try
            Proxy.ProxyServer = FaxCls.GetPara("proxyserver")
            Proxy.ProxyPort = FaxCls.GetPara("proxyport")
            Proxy.ProxyUsername = FaxCls.GetPara("proxyusername")
            Proxy.ProxyPwd = FaxCls.GetPara("proxypwd")
            Proxy.ProxyDomain = FaxCls.GetPara("proxydomain")
            If Proxy.ProxyServer <> "" And Proxy.ProxyServer <> "" Then
                WebProxy = New System.Net.WebProxy(Proxy.ProxyServer, Proxy.ProxyPort)
                If Proxy.ProxyUsername <> "" Then
                    Dim mycredential As New System.Net.NetworkCredential
                    mycredential.UserName = Proxy.ProxyUsername
                    mycredential.Password = Proxy.ProxyPwd
                    mycredential.Domain = Proxy.ProxyDomain
                    WebProxy.Credentials = mycredential
                End If
            Else
                WebProxy = Nothing
            End If
        Catch ex As Exception
            WebProxy = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Intentionally does nothing, so debug messages are dropped.
    ''' </summary>
    Public Sub TesDebug(ByVal str As String)

    End Sub
    ''' <summary>
    ''' Release messages go to log.txt through WriteLog.
    ''' </summary>
    Public Sub TesRelease(ByVal str As String)
        WriteLog(str)
    End Sub
End Class
