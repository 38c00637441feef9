Imports System.IO
Imports System.Xml
Imports com.welronia.XML
Imports com.welronia.fax
Imports ZenroRel.basZenroRel

Namespace Global.Fax99XML

    ''' <summary>
    ''' The client's protocol object: builds the requests with RenlaTor, sends them through the web
    ''' service proxy and applies the replies to Gv, UserInfo, sUserinfo and the local database.
    ''' </summary>
    Public Class FaxXml

        ''' <summary>
        ''' Sends one request and returns the reply as a document, or Nothing when the service
        ''' cannot be reached or answers an error (DataInfo/ErrInfo with a Code other than 100).
        ''' </summary>
        Private Function DoAction(ByVal aXml As String) As XmlDocument
            Try
                Dim ws As New ZenroRel.YtFaxWebService.YtFaxClientService
                Dim reply As String = ws.YtDoAction(aXml)
                Dim doc As New XmlDocument
                doc.LoadXml(reply)
                If doc.SelectSingleNode("DataInfo/ErrInfo") IsNot Nothing AndAlso NodeText(doc, "DataInfo/ErrInfo/Code") <> "100" Then Return Nothing
                Return doc
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function NodeText(ByVal doc As XmlDocument, ByVal aPath As String) As String
            Dim n As XmlNode = doc.SelectSingleNode(aPath)
            If n Is Nothing Then Return ""
            Return n.InnerText
        End Function

        ''' <summary>
        ''' Asks the service for the login profile of the account. True fills UserInfo and
        ''' sUserinfo; a wrong name or password, or no answer, gives False.
        ''' </summary>
        Public Function GetUserInfo(ByVal aUser As String, ByVal aPwd As String) As Boolean
            Dim obj As New User_Info
            obj.User_ID = aUser
            obj.PassWord = aPwd
            obj.ActionCode = ActionCodes.Login
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing Then Return False
            If doc.SelectSingleNode("DataInfo/UserInfo/FaxNum") Is Nothing Then Return False
            UserInfo.User_ID = NodeText(doc, "DataInfo/UserInfo/User_ID")
            UserInfo.UserType = Val(NodeText(doc, "DataInfo/UserInfo/UserType"))
            UserInfo.AreaID = NodeText(doc, "DataInfo/UserInfo/AreaID")
            UserInfo.FaxNum = NodeText(doc, "DataInfo/UserInfo/FaxNum")
            UserInfo.FaxNum_EX = NodeText(doc, "DataInfo/UserInfo/FaxNum_EX")
            UserInfo.OpenDate = NodeText(doc, "DataInfo/UserInfo/OpenDate")
            UserInfo.EndDate = NodeText(doc, "DataInfo/UserInfo/EndDate")
            UserInfo.MobileNum = NodeText(doc, "DataInfo/UserInfo/MobileNum")
            UserInfo.Email = NodeText(doc, "DataInfo/UserInfo/Email")
            UserInfo.Tel_Num = NodeText(doc, "DataInfo/UserInfo/Tel_Num")
            UserInfo.Address = NodeText(doc, "DataInfo/UserInfo/Address")
            UserInfo.Total_Recharge_Value = Val(NodeText(doc, "DataInfo/UserInfo/Total_Recharge_Value"))
            UserInfo.Balance = Val(NodeText(doc, "DataInfo/UserInfo/Balance"))
            UserInfo.TOTAL_USED_VALUE = Val(NodeText(doc, "DataInfo/UserInfo/TOTAL_USED_VALUE"))
            sUserinfo.USER_ID = UserInfo.User_ID
            sUserinfo.AREAID = UserInfo.AreaID
            sUserinfo.LINE_NUM = UserInfo.FaxNum
            sUserinfo.EXTENSION = UserInfo.FaxNum_EX
            Return True
        End Function

        ''' <summary>
        ''' Asks the service for a new session key; "" when it does not answer.
        ''' </summary>
        Public Function GetNewId(ByVal aEntCode As String, ByVal aUser As String, ByVal aPwd As String) As String
            Dim obj As New User_Info
            obj.AppCode = aEntCode
            obj.User_ID = aUser
            obj.PassWord = aPwd
            obj.ActionCode = ActionCodes.NewSessionKey
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing Then Return ""
            Return NodeText(doc, "DataInfo/ErrInfo/Message")
        End Function

        ''' <summary>
        ''' Takes the local send queue: each fax file waiting for conversion (111) is converted once to
        ''' a TIFF in sendb through clsFaxFile.TranFileProc and copied into send, and all its rows wait
        ''' for upload (9) under the TIFF's name with its page count; a file that cannot be converted
        ''' gets 1 (无法转换) with reason 1. Resent copies (110) are TIFF files already. Then every
        ''' waiting row is uploaded (clsZenroRel.SendFaxINdb). True when all went through.
        ''' </summary>
        Public Function Sendfax() As Boolean
            Dim bOk As Boolean = True
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where send_status in (111,110) and (addflag is null or addflag<>1) order by id")
            Dim done As New List(Of String)
            For Each row As DataRow In ds.Tables(0).Rows
                Dim faxFile As String = row.Item("fax_file").ToString
                If done.Contains(faxFile) Then Continue For
                done.Add(faxFile)
                Dim tifFile As String = faxFile
                Dim pages As Integer = Val(row.Item("fax_pages").ToString)
                If row.Item("send_status").ToString = "111" Then
                    pages = FaxTranCls.TranFileProc(FaxFileData(row))
                    ' Several files (W41-1.pdf,W41-2.jpg) are merged into W41.tif, one into its own base name.
                    tifFile = IIf(InStr(faxFile, "-") > 0, Split(faxFile, "-")(0), Left(faxFile, InStrRev(faxFile, ".") - 1)) & ".tif"
                End If
                Dim tifPath As String = Gv.SysFilePath & "\sendb\" & tifFile
                If pages > 0 AndAlso File.Exists(tifPath) Then
                    File.Copy(tifPath, Gv.SysFilePath & "\send\" & tifFile, True)
                    Execute("update sendfax set fax_file=?, fax_pages=?, send_status=9, failed_reason=0, statusstr=?, failedstr='' where (fax_file=? or fax_file=?) and send_status=?", tifFile, pages, FaxCls.GetSendStatusStr("9"), faxFile, tifFile, CInt(row.Item("send_status")))
                Else
                    Execute("update sendfax set send_status=1, failed_reason=1, statusstr=?, failedstr=? where (fax_file=? or fax_file=?) and send_status=?", FaxCls.GetSendStatusStr("1"), FaxCls.GetFaxStatusStr(1), faxFile, tifFile, CInt(row.Item("send_status")))
                    bOk = False
                End If
            Next
            PrepareVoice()
            Return UploadQueue() And bOk
        End Function

        ''' <summary>
        ''' The same for the voice rows (addflag 1), whose files need no conversion.
        ''' </summary>
        Public Function SendWav() As Boolean
            PrepareVoice()
            Return UploadQueue()
        End Function

        ''' <summary>
        ''' The conversion's view of a queued row: the header and footer texts that the send forms keep
        ''' in sender and receiver, the cover page fields in remark2.
        ''' </summary>
        Private Function FaxFileData(ByVal row As DataRow) As ZenroRel.FaxFileDataStruct_Fax
            Dim st As ZenroRel.FaxFileDataStruct_Fax
            st.Fax_File = row.Item("fax_file").ToString
            st.User_id = row.Item("user_id").ToString
            st.Caller_num = row.Item("caller_num").ToString
            st.fax_num = row.Item("fax_num").ToString
            st.Submit_Time = row.Item("submit_time").ToString
            st.Send_Time = row.Item("send_time").ToString
            st.Sender = row.Item("sender").ToString
            st.Receiver = row.Item("receiver").ToString
            st.Footer = st.Receiver
            st.PageHead = row.Item("remark2").ToString
            st.FilePath = Gv.SysFilePath & "\sendb\"
            st.Multi_Send = Val(row.Item("multi_send").ToString)
            Return st
        End Function

        ''' <summary>
        ''' Voice rows are uploaded from sendb under their fax_file name: a recorded notice (9) is
        ''' copied there from the send folder (user_file), a text notice (120) is written there as text.
        ''' </summary>
        Private Sub PrepareVoice()
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where send_status in (9,120) and addflag=1")
            For Each row As DataRow In ds.Tables(0).Rows
                Dim dst As String = Gv.SysFilePath & "\sendb\" & row.Item("fax_file").ToString
                Dim src As String = Gv.SysFilePath & "\send\" & row.Item("user_file").ToString
                If row.Item("send_status").ToString = "120" Then
                    File.WriteAllText(dst, row.Item("remark2").ToString)
                    Execute("update sendfax set send_status=9 where id=?", CInt(row.Item("id")))
                ElseIf Not File.Exists(dst) AndAlso File.Exists(src) Then
                    File.Copy(src, dst)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Uploads every row waiting for upload; False when one of them failed (13 with reason 2).
        ''' </summary>
        Private Function UploadQueue() As Boolean
            Dim waiting As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select id from sendfax where send_status=9")
            FaxCls.SendFaxINdb()
            FaxCls.ThreadFaxShowMessage("")
            Dim failed As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select id from sendfax where send_status=13 and failed_reason=2")
            For Each row As DataRow In waiting.Tables(0).Rows
                If failed.Tables(0).Select("id=" & row.Item("id").ToString).Length > 0 Then Return False
            Next
            Return True
        End Function

        Private Sub Execute(ByVal aSql As String, ByVal ParamArray aValues() As Object)
            Dim cmd As New System.Data.OleDb.OleDbCommand(aSql, Gv.dbConn)
            For i As Integer = 0 To aValues.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, aValues(i))
            Next
            If Gv.dbConn.State <> ConnectionState.Open Then Gv.dbConn.Open()
            cmd.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Uploads one queued row with its file (SingleSend) and returns the service's number for
        ''' the fax, 0 when there is no file or the service refuses or does not answer. A voice notice
        ''' of several files lists them in fax_file and user_file (X-1.wav,X-2_.wav; X-1.wav,X-2.wav):
        ''' each is uploaded from the send folder, where frmSendWav copied it.
        ''' </summary>
        Public Function SingleSend(ByVal aRow As DataRow, ByVal aFile() As Byte) As Long
            Dim names() As String = Split(aRow.Item("fax_file").ToString, ",")
            If aFile Is Nothing AndAlso names.Length = 1 Then Return 0
            Try
                Dim obj As New sendfax
                obj.USER_ID = Gv.UserId
                obj.PassWord = Gv.Passwd
                obj.ActionCode = ActionCodes.SingleSend
                obj.FAX_NUM = aRow.Item("fax_num").ToString
                obj.CALLER_NUM = aRow.Item("caller_num").ToString
                obj.SUBMIT_TIME = CDate(aRow.Item("submit_time"))
                obj.SEND_TIME = CDate(aRow.Item("send_time"))
                obj.MULTI_SEND = Val(aRow.Item("multi_send").ToString)
                obj.FAX_PAGES = Val(aRow.Item("fax_pages").ToString)
                obj.SENDER = aRow.Item("sender").ToString
                obj.RECEIVER = aRow.Item("receiver").ToString
                obj.RESEND_TIMES = Val(aRow.Item("resend_times").ToString)
                obj.RESEND_DELAY = Val(aRow.Item("resend_delay").ToString)
                obj.addflag = Val(aRow.Item("addflag").ToString)
                For i As Integer = 0 To names.Length - 1
                    If names.Length > 1 Then aFile = File.ReadAllBytes(Gv.SysFilePath & "\send\" & Split(aRow.Item("user_file").ToString, ",")(i))
                    Dim f As New fax99file
                    f.ScrName = names(i)
                    f.FileSize = aFile.Length
                    f.FileContent = Convert.ToBase64String(aFile)
                    obj.SetFileItem(f)
                Next
                Dim doc As XmlDocument = DoAction(New RenlaTor().SingleSend(obj))
                If doc Is Nothing Then Return 0
                Return Val(NodeText(doc, "DataInfo/FaxInfo/ID"))
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Asks the service for the state of the fax it numbered aSendId. Returns a table with the
        ''' client's send_status (100 sent, 200 failed or cancelled, 11 still waiting or sending), no
        ''' row when the fax was never uploaded or the service does not answer; the row's reason,
        ''' pages, seconds and charge are written to sendfax.
        ''' </summary>
        Public Function GetFaxStatus(ByVal aSendId As String) As DataSet
            Dim ds As New DataSet
            ds.Tables.Add("FaxInfo").Columns.Add("send_status")
            If Val(aSendId) <= 0 Then Return ds
            Dim obj As New sendfax
            obj.USER_ID = Gv.UserId
            obj.PassWord = Gv.Passwd
            obj.ActionCode = ActionCodes.FaxStatus
            obj.BatchNo = ""
            obj.IDList = aSendId
            Dim doc As XmlDocument = DoAction(New RenlaTor().GetFaxStatus(obj))
            If doc Is Nothing OrElse doc.SelectSingleNode("DataInfo/FaxInfo") Is Nothing Then Return ds
            Dim status As String = "11"
            Select Case NodeText(doc, "DataInfo/FaxInfo/Send_Status")
                Case "2"
                    status = "100"
                Case "3", "4"
                    status = "200"
            End Select
            ds.Tables(0).Rows.Add(status)
            Dim reason As Integer = Val(NodeText(doc, "DataInfo/FaxInfo/Failed_Reason"))
            Execute("update sendfax set failed_reason=?, sent_pages=?, seconds=?, used_value=?, statusstr=?, failedstr=? where send_id=?", reason, CInt(Val(NodeText(doc, "DataInfo/FaxInfo/Sent_Pages"))), CInt(Val(NodeText(doc, "DataInfo/FaxInfo/Seconds"))), CInt(Val(NodeText(doc, "DataInfo/FaxInfo/Used_Value"))), FaxCls.GetSendStatusStr(status), FaxCls.GetFaxStatusStr(reason), CInt(aSendId))
            Return ds
        End Function

        Private m_RecvList As DataSet

        ''' <summary>
        ''' Fetches the faxes the service received for the user and has not handed out yet (RecvList
        ''' unread, then RecvItem each, which marks it read). One row a fax with the recvfax columns
        ''' RecvFaxInServer stores; fax_file is the service's file name without its extension.
        ''' </summary>
        Public Function GetRecvFaxList() As DataSet
            m_RecvList = New DataSet
            Dim t As DataTable = m_RecvList.Tables.Add("recvfax")
            For Each c As String In New String() {"USER_ID", "fax_file", "recv_time", "LINE_NUM", "EXTENSION", "CALLER_ID", "RECV_PAGES", "REMOTE_CSID", "FileContent"}
                t.Columns.Add(c)
            Next
            Dim obj As New sendfax
            obj.USER_ID = Gv.UserId
            obj.PassWord = Gv.Passwd
            obj.ActionCode = ActionCodes.RecvList
            obj.FLAG = 2
            Dim doc As XmlDocument = DoAction(New RenlaTor().GetFaxRecvList(obj))
            If doc Is Nothing Then Return m_RecvList
            For Each n As XmlNode In doc.SelectNodes("DataInfo/FaxInfo/ID")
                obj.ActionCode = ActionCodes.RecvItem
                obj.ID = Val(n.InnerText)
                Dim item As XmlDocument = DoAction(New RenlaTor().GetFaxRecvItem(obj))
                If item Is Nothing Then Continue For
                t.Rows.Add(Gv.UserId, Path.GetFileNameWithoutExtension(NodeText(item, "DataInfo/FaxInfo/Fax_File")), NodeText(item, "DataInfo/FaxInfo/Recv_Time"), NodeText(item, "DataInfo/FaxInfo/Line_Num"), NodeText(item, "DataInfo/FaxInfo/Extension"), NodeText(item, "DataInfo/FaxInfo/Caller_ID"), NodeText(item, "DataInfo/FaxInfo/Recv_Pages"), "", NodeText(item, "DataInfo/FaxInfo/FileContent"))
            Next
            Return m_RecvList
        End Function

        ''' <summary>
        ''' The TIFF of a fax that GetRecvFaxList fetched, by its fax_file; Nothing when it has none.
        ''' </summary>
        Public Function GetRecvFaxFile(ByVal aFaxFile As String) As Byte()
            If m_RecvList Is Nothing Then Return Nothing
            For Each row As DataRow In m_RecvList.Tables(0).Select("fax_file='" & Replace(aFaxFile, "'", "''") & "'")
                Return Convert.FromBase64String(row.Item("FileContent").ToString)
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Uploads the SMS queue: each SENDMSGM row not sent yet (flag empty or 0) goes to the
        ''' service (SmsAdd) and is marked sent (flag 1). False when one was refused or not answered.
        ''' </summary>
        Public Function SendMsg() As Boolean
            Dim bOk As Boolean = True
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "SENDMSGM", "select * from SENDMSGM where flag is null or flag=0")
            For Each row As DataRow In ds.Tables(0).Rows
                Dim obj As New User_Msg
                SetHeader(obj, ActionCodes.SmsAdd)
                obj.SmsType = row.Item("type").ToString
                obj.Mobile = row.Item("mobilenum").ToString
                obj.Content = row.Item("msgcontent").ToString
                obj.Count = row.Item("count").ToString
                If DoAction(New RenlaTor().Get_Param_SmsAdd(obj)) Is Nothing Then
                    bOk = False
                Else
                    Execute("update SENDMSGM set flag=1 where id=?", CInt(row.Item("id")))
                End If
            Next
            Return bOk
        End Function


        ''' <summary>
        ''' Starts the client with the user's session: an XDG autostart entry.
        ''' </summary>
        Public Sub OpenAutoRun()
            Try
                Dim dir As String = AutoRunDir()
                Directory.CreateDirectory(dir)
                File.WriteAllText(Path.Combine(dir, "ZenroRel.desktop"), "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=" & PRODUCT_NAME & vbLf & "Exec=env MONO_IOMAP=all mono """ & Application.ExecutablePath & """" & vbLf)
            Catch ex As Exception
            End Try
        End Sub

        Public Sub DelAutoRun()
            Try
                File.Delete(Path.Combine(AutoRunDir(), "ZenroRel.desktop"))
            Catch ex As Exception
            End Try
        End Sub

        Private Function AutoRunDir() As String
            Dim cfg As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
            If cfg = "" Then cfg = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".config")
            Return Path.Combine(cfg, "autostart")
        End Function

        ''' <summary>
        ''' Fills a request's header with the logged-in account and the action.
        ''' </summary>
        Private Sub SetHeader(ByVal obj As RequestBase, ByVal aAction As String)
            obj.User_ID = Gv.UserId
            obj.PassWord = Gv.Passwd
            obj.ActionCode = aAction
        End Sub

        ''' <summary>
        ''' Asks for one part of the account's profile (PersonalInfo, SmsSettings, EmailSettings);
        ''' Nothing when the service does not answer it with a UserInfo.
        ''' </summary>
        Private Function AskUserInfo(ByVal aAction As String) As XmlDocument
            Dim obj As New User_Info
            SetHeader(obj, aAction)
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing OrElse doc.SelectSingleNode("DataInfo/UserInfo") Is Nothing Then Return Nothing
            Return doc
        End Function

        ''' <summary>
        ''' Reads the personal details (sender, company, names, phones, address) into UserInfo.
        ''' </summary>
        Public Function GetPersonInfo() As Boolean
            Dim doc As XmlDocument = AskUserInfo(ActionCodes.PersonalInfo)
            If doc Is Nothing Then Return False
            UserInfo.Sender = NodeText(doc, "DataInfo/UserInfo/Sender")
            UserInfo.SenderCompany = NodeText(doc, "DataInfo/UserInfo/SenderCompany")
            UserInfo.True_Name = NodeText(doc, "DataInfo/UserInfo/UserNames")
            UserInfo.Tel_Num = NodeText(doc, "DataInfo/UserInfo/Tel")
            UserInfo.MobileNum = NodeText(doc, "DataInfo/UserInfo/MobileNum")
            UserInfo.Email = NodeText(doc, "DataInfo/UserInfo/Email")
            UserInfo.City = NodeText(doc, "DataInfo/UserInfo/City")
            UserInfo.PostCord = NodeText(doc, "DataInfo/UserInfo/PostCord")
            UserInfo.Address = NodeText(doc, "DataInfo/UserInfo/Address")
            UserInfo.Company = NodeText(doc, "DataInfo/UserInfo/Company")
            UserInfo.UserCode1 = NodeText(doc, "DataInfo/UserInfo/UserCode1")
            UserInfo.UserCode2 = NodeText(doc, "DataInfo/UserInfo/UserCode2")
            Return True
        End Function

        ''' <summary>
        ''' Saves UserInfo's personal details on the service.
        ''' </summary>
        Public Function SavePersonInfo() As Boolean
            Dim obj As New User_Info
            SetHeader(obj, ActionCodes.SavePersonalInfo)
            obj.Sender = UserInfo.Sender
            obj.SenderCompany = UserInfo.SenderCompany
            obj.UserNames = UserInfo.True_Name
            obj.Tel = UserInfo.Tel_Num
            obj.MobileNum = UserInfo.MobileNum
            obj.Email = UserInfo.Email
            obj.City = UserInfo.City
            obj.PostCord = UserInfo.PostCord
            obj.Address = UserInfo.Address
            obj.Company = UserInfo.Company
            obj.UserCode1 = UserInfo.UserCode1
            obj.UserCode2 = UserInfo.UserCode2
            Return DoAction(New RenlaTor().Get_Xml_UserInfo(obj)) IsNot Nothing
        End Function

        ''' <summary>
        ''' Changes the account's password; False when the old one is wrong or the service does not
        ''' answer. Gv.Passwd is not changed here.
        ''' </summary>
        Public Function SavePassWord(ByVal aOldPwd As String, ByVal aNewPwd As String) As Boolean
            Dim obj As New User_Pwd
            SetHeader(obj, ActionCodes.SavePassword)
            obj.PassWord = aOldPwd
            obj.NewPwd = aNewPwd
            Return DoAction(New RenlaTor().Get_Xml_UserPassWord(obj)) IsNot Nothing
        End Function

        ''' <summary>
        ''' Reads the SMS settings (mobile, Flag1 to Flag5) into UserInfo.
        ''' </summary>
        Public Function GetUserSms() As Boolean
            Dim doc As XmlDocument = AskUserInfo(ActionCodes.SmsSettings)
            If doc Is Nothing Then Return False
            UserInfo.MobileNum = NodeText(doc, "DataInfo/UserInfo/Mobile")
            UserInfo.Flag1 = Val(NodeText(doc, "DataInfo/UserInfo/Flag1"))
            UserInfo.Flag2 = Val(NodeText(doc, "DataInfo/UserInfo/Flag2"))
            UserInfo.Flag3 = Val(NodeText(doc, "DataInfo/UserInfo/Flag3"))
            UserInfo.Flag4 = Val(NodeText(doc, "DataInfo/UserInfo/Flag4"))
            UserInfo.Flag5 = Val(NodeText(doc, "DataInfo/UserInfo/Flag5"))
            Return True
        End Function

        ''' <summary>
        ''' Saves UserInfo's mobile and Flag1 to Flag5 (0/1) on the service.
        ''' </summary>
        Public Function SaveUserSms() As Boolean
            Dim obj As New User_Sms
            SetHeader(obj, ActionCodes.SaveSmsSettings)
            obj.Mobile = UserInfo.MobileNum
            obj.Flag1 = UserInfo.Flag1.ToString
            obj.Flag2 = UserInfo.Flag2.ToString
            obj.Flag3 = UserInfo.Flag3.ToString
            obj.Flag4 = UserInfo.Flag4.ToString
            obj.Flag5 = UserInfo.Flag5.ToString
            Return DoAction(New RenlaTor().Get_Xml_UserSms(obj)) IsNot Nothing
        End Function

        ''' <summary>
        ''' Reads the mail settings into UserInfo: Email and ClsID as Email_Need (1 SMS notice, 2 fax
        ''' push, 3 e-mail to fax).
        ''' </summary>
        Public Function GetUserEmail() As Boolean
            Dim doc As XmlDocument = AskUserInfo(ActionCodes.EmailSettings)
            If doc Is Nothing Then Return False
            UserInfo.Email = NodeText(doc, "DataInfo/UserInfo/Email")
            UserInfo.Email_Need = Val(NodeText(doc, "DataInfo/UserInfo/ClsID"))
            Return True
        End Function

        ''' <summary>
        ''' Saves UserInfo's Email and Email_Need (as ClsID) on the service.
        ''' </summary>
        Public Function SaveUserEmail() As Boolean
            Dim obj As New User_Email
            SetHeader(obj, ActionCodes.SaveEmailSettings)
            obj.Email = UserInfo.Email
            obj.ClsID = UserInfo.Email_Need.ToString
            Return DoAction(New RenlaTor().Get_Xml_UserEmail(obj)) IsNot Nothing
        End Function
    End Class
End Namespace
