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
        ''' Takes the local send queue: rows waiting for conversion (111, 109) are converted to TIFF,
        ''' rows waiting for upload (112, 108, 110) are uploaded with SingleSend. An uploaded row
        ''' waits for sending (9); a failed conversion gets 1 and a failed upload 13 with reason 2.
        ''' </summary>
        Public Function Sendfax() As Boolean
            Return SendQueue(False)
        End Function

        ''' <summary>
        ''' The same for the voice rows (addflag 1), whose files need no conversion.
        ''' </summary>
        Public Function SendWav() As Boolean
            Return SendQueue(True)
        End Function

        Private Function SendQueue(ByVal aVoice As Boolean) As Boolean
            Dim bOk As Boolean = True
            Dim cond As String = IIf(aVoice, "addflag=1", "(addflag is null or addflag<>1)")
            Dim ds As DataSet = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where send_status in (111,109) and " & cond)
            If ds Is Nothing Then Return False
            For Each row As DataRow In ds.Tables(0).Rows
                Dim dst As String = Gv.SysFilePath & "\send\" & row.Item("fax_file").ToString
                Dim status As String = "112"
                Dim reason As String = "0"
                If Not aVoice AndAlso FaxTranCls.CallConvertDoc(Gv.SysFilePath & "\sendb\" & row.Item("user_file").ToString, dst) <> 0 Then
                    status = "1"
                    reason = "1"
                    bOk = False
                End If
                SetStatus(row.Item("id"), status, reason)
            Next
            ds = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where send_status in (112,108,110) and " & cond)
            If ds Is Nothing Then Return False
            For Each row As DataRow In ds.Tables(0).Rows
                If UploadRow(row) Then
                    SetStatus(row.Item("id"), "9", "0")
                Else
                    SetStatus(row.Item("id"), "13", "2")
                    bOk = False
                End If
            Next
            Return bOk
        End Function

        Private Sub SetStatus(ByVal aId As Object, ByVal aStatus As String, ByVal aReason As String)
            Dim cmd As New System.Data.OleDb.OleDbCommand("update sendfax set send_status=?, failed_reason=?, statusstr=?, failedstr=? where id=?", Gv.dbConn)
            cmd.Parameters.AddWithValue("@s", CInt(aStatus))
            cmd.Parameters.AddWithValue("@r", CInt(aReason))
            cmd.Parameters.AddWithValue("@ss", FaxCls.GetSendStatusStr(aStatus))
            cmd.Parameters.AddWithValue("@fs", FaxTranCls.Failedreason(CInt(aReason)))
            cmd.Parameters.AddWithValue("@id", CInt(aId))
            If Gv.dbConn.State <> ConnectionState.Open Then Gv.dbConn.Open()
            cmd.ExecuteNonQuery()
        End Sub

        Private Function UploadRow(ByVal row As DataRow) As Boolean
            Try
                Dim fileName As String = Gv.SysFilePath & "\send\" & row.Item("fax_file").ToString
                Dim obj As New sendfax
                obj.USER_ID = Gv.UserId
                obj.PassWord = Gv.Passwd
                obj.ActionCode = ActionCodes.SingleSend
                obj.FAX_NUM = row.Item("fax_num").ToString
                obj.CALLER_NUM = row.Item("caller_num").ToString
                obj.SUBMIT_TIME = CDate(row.Item("submit_time"))
                obj.SEND_TIME = CDate(row.Item("send_time"))
                obj.MULTI_SEND = Val(row.Item("multi_send").ToString)
                obj.FAX_PAGES = Val(row.Item("fax_pages").ToString)
                obj.PAGE_HEAD = Val(row.Item("remark2").ToString)
                obj.RESEND_TIMES = Val(row.Item("resend_times").ToString)
                obj.RESEND_DELAY = Val(row.Item("resend_delay").ToString)
                obj.addflag = Val(row.Item("addflag").ToString)
                Dim buf() As Byte = File.ReadAllBytes(fileName)
                Dim f As New fax99file
                f.ScrName = fileName
                f.FileSize = buf.Length
                f.FileContent = Convert.ToBase64String(buf)
                obj.SetFileItem(f)
                Return DoAction(New RenlaTor().SingleSend(obj)) IsNot Nothing
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Starts the client with the user's session: an XDG autostart entry.
        ''' </summary>
        Public Sub OpenAutoRun()
            Try
                Dim dir As String = AutoRunDir()
                Directory.CreateDirectory(dir)
                File.WriteAllText(Path.Combine(dir, "ZenroRel.desktop"), "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=" & PRODUCT_NAME & vbLf & "Exec=mono """ & Application.ExecutablePath & """" & vbLf)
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
        Private Sub SetHeader(ByVal obj As [mybase], ByVal aAction As String)
            obj.User_ID = Gv.UserId
            obj.PassWord = Gv.Passwd
            obj.ActionCode = aAction
        End Sub

        ''' <summary>
        ''' Reads the personal details (sender, company, names, phones, address) into UserInfo.
        ''' </summary>
        Public Function GetPersonInfo() As Boolean
            Dim obj As New User_Info
            SetHeader(obj, ActionCodes.PersonalInfo)
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing OrElse doc.SelectSingleNode("DataInfo/UserInfo") Is Nothing Then Return False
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
            Dim obj As New User_Info
            SetHeader(obj, ActionCodes.SmsSettings)
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing OrElse doc.SelectSingleNode("DataInfo/UserInfo") Is Nothing Then Return False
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
            Dim obj As New User_Info
            SetHeader(obj, ActionCodes.EmailSettings)
            Dim doc As XmlDocument = DoAction(New RenlaTor().Get_Xml_UserInfo(obj))
            If doc Is Nothing OrElse doc.SelectSingleNode("DataInfo/UserInfo") Is Nothing Then Return False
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
