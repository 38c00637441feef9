Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' The client's shared state and its start: global values (Gv), the shared helper objects and the
''' constants the forms use.
''' </summary>
Public Module basZenroRel
    Public Const MSGBOXTITLE As String = "ZenroRel 传真客户端"
    Public Const PRODUCT_NAME As String = "ZenroRel 传真客户端"
    Public Const CLIENT_VERSION As String = "1.0.0.0"
    ''' <summary>
    ''' The tray icons lie in the logo folder beside the program.
    ''' </summary>
    Public ReadOnly LOGO_PATH As String = AppDomain.CurrentDomain.BaseDirectory & "logo\"
    Public Const LOGO_ONLINE As String = "online.ico"
    Public Const LOGO_UNDERLINE As String = "underline.ico"

    Public Enum Carrier
        UDisk
        HardDisk
    End Enum

    Public Class GlobalVar
        Public dbConn As OleDbConnection
        Public SysFilePath As String = ""
        Public SysApppath As String = ""
        Public DataBaseFile As String = ""
        Public UserId As String = ""
        Public Passwd As String = ""
        Public EntCode As String = ""
        Public Caller_num As String = ""
        Public SessionKey As String = ""
        Public NewNum As String = ""
        Public DispTifName As String = ""
        Public DispTempName As String = ""
        Public TabPages As Integer
        Public ConnNow As Integer
        ''' <summary>
        ''' Seconds between two exchanges with the service.
        ''' </summary>
        Public ConnServer As Integer = 300
        Public AutoLogin As Integer
        Public NewVer As Integer
        Public SmPrint As Integer
        Public PtFlag As Integer
        Public CanServer As Boolean
        Public RetSend As Boolean
        Public NewRecvFlag As Boolean
        Public IsLogin As Boolean
        Public aSendFax As DataSet
        Public aRecvFax As DataSet
    End Class

    Public Structure SelRecord
        ''' <summary>
        ''' "send" or "recv".
        ''' </summary>
        Public SelType As String
        Public SelFaxFile As String
    End Structure

    Public Structure ProxySetting
        Public ProxyServer As String
        Public ProxyPort As Integer
        Public ProxyUsername As String
        Public ProxyPwd As String
        Public ProxyDomain As String
    End Structure

    Public Gv As New GlobalVar
    Public SRec As SelRecord
    Public Proxy As ProxySetting
    Public WebProxy As System.Net.WebProxy
    Public CurCarrier As Carrier

    Public FaxCls As New clsZenroRel
    Public DbCls As New clsDBOperation
    Public GeCls As New VelnoRex.clsgecls
    Public ErrCls As New VelnoRex.clsErrorCls
    Public FaxTranCls As New clsFaxFile
    Public UserInfo As New com.welronia.Model.UserInfo
    Public sUserinfo As New com.welronia.Model.Sys_User
    Public FaxXml As New Fax99XML.FaxXml

    ''' <summary>
    ''' Folders and local database, the stored settings, auto-login or the login form, the first-run
    ''' screen when due. True when the main window is to be shown.
    ''' </summary>
    Public Function StartUp() As Boolean
        FaxCls.CheckDirectory()
        If Not DbCls.Open_AccessDb(Gv.DataBaseFile, Gv.dbConn) Then Return False
        Gv.SmPrint = Val(FaxCls.GetPara("smprint"))
        Gv.PtFlag = Val(FaxCls.GetPara("ptflag"))
        FaxCls.AutoLogin()
        Gv.CanServer = ServiceAnswers()
        If Gv.AutoLogin = 1 And Gv.CanServer Then
            If Not FaxXml.GetUserInfo(Gv.UserId, Gv.Passwd) Then Gv.AutoLogin = 0 : Gv.UserId = ""
        End If
        If Gv.NewVer = 1 Or Gv.SmPrint = 0 Then
            FrmFirstRun.ShowDialog()
        End If
        ' The login form's cancel button ends the program.
        If Gv.AutoLogin <> 1 And Gv.UserId = "" Then
            FrmLogin.ShowDialog()
        End If
        Return True
    End Function

    ' True when the fax service answers at the address in the settings, whatever its reply.
    Public Function ServiceAnswers() As Boolean
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(My.Settings.ZenroRel_YtFaxWebService_Service_YtFaxClientService)
            req.Timeout = 5000
            If WebProxy IsNot Nothing Then req.Proxy = WebProxy
            req.GetResponse().Close()
            Return True
        Catch ex As System.Net.WebException
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return ex.Response IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Main()
        Application.EnableVisualStyles()
        ' clientprint.exe (this program under the name WritePrintIni gives the printer) with the printed file's path.
        If Environment.GetCommandLineArgs().Length > 1 Then Application.Run(FrmPrintSend) : Return
        If StartUp() Then Application.Run(frmMDIMain)
    End Sub
End Module
