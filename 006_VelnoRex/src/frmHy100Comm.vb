''' <summary>
''' Form that configures a serial port from two combo boxes and opens or closes it. After a
''' successful open, a timer polls received bytes and appends them as text to the shared
''' HyCfgD.DataGetStr, stamping HyCfgD.TimeWaitStart on each arrival. Other code writes frames
''' through CommSendData and reads idle time through GetNotDataTickLong. Closing the form only hides
''' it, so the port keeps running.
''' </summary>
Public Class frmHy100Comm
    Public Hy100D_aComm As New System.IO.Ports.SerialPort()
    ''' <summary>
    ''' Gates timer polling: it is set only after Open succeeds and cleared on close or on any port
    ''' error.
    ''' </summary>
    Dim m_CommOKFlag As Boolean = False
    ''' <summary>
    ''' Shows port state on a button, red when open and lime when closed.
    ''' </summary>
    Public Sub RefreshControl(ByRef aCon As System.Windows.Forms.Button)
        If (Hy100D_aComm.IsOpen) Then
            aCon.BackColor = System.Drawing.Color.Red
            aCon.Text = Format(Hy100D_aComm.PortName) & "打开"
        Else
            aCon.BackColor = System.Drawing.Color.Lime
            aCon.Text = Format(Hy100D_aComm.PortName) & "关闭"
        End If
    End Sub
    Public Sub CommSendData(ByRef aByte As Byte())
        On Error GoTo HY100D_MSCOMM1_error

        ' A failed write, such as on a closed port, goes to the handler, which shows a message and
        ' rethrows nothing.
        Hy100D_aComm.Write(aByte, 0, aByte.Length)
        Exit Sub
HY100D_MSCOMM1_error:
        MsgBox("端口没有打开，请求不成功！")
    End Sub
    Private Sub CommOpenRefresh(ByRef OpenFlag As Boolean)
        On Error GoTo HY100D_MSCOMM1_error
        ' The port is closed first because SerialPort refuses a PortName change while it is open.
        If Me.Hy100D_aComm.IsOpen Then
            Me.Hy100D_aComm.Close()
        End If
        ' Index 0 maps to COM1, matching the four items added on load.
        Me.Hy100D_aComm.PortName = "COM" & Format(Me.ComboCommPort.SelectedIndex + 1)
        ' Indexes follow the order of the rates added in Load. An index outside 0 to 7 leaves
        ' BaudRate unchanged.
        Select Case Me.ComboCommSpeed.SelectedIndex
            Case 0
                Me.Hy100D_aComm.BaudRate = 1200
            Case 1
                Me.Hy100D_aComm.BaudRate = 2400
            Case 2
                Me.Hy100D_aComm.BaudRate = 4800
            Case 3
                Me.Hy100D_aComm.BaudRate = 9600
            Case 4
                Me.Hy100D_aComm.BaudRate = 19200
            Case 5
                Me.Hy100D_aComm.BaudRate = 38400
            Case 6
                Me.Hy100D_aComm.BaudRate = 57600
            Case 7
                Me.Hy100D_aComm.BaudRate = 115200
        End Select
        Me.Hy100D_aComm.Parity = System.IO.Ports.Parity.None
        ' ParityReplace keeps its default, 63 ('?'): Mono's SerialPort does not implement it.
        Me.Hy100D_aComm.StopBits = System.IO.Ports.StopBits.One
        Me.Hy100D_aComm.DataBits = 8
        Me.Hy100D_aComm.DtrEnable = True
        ' With OpenFlag False the port stays closed from the step above. If Open throws, the
        ' handler shows the port closed and clears the flag.
        If OpenFlag Then
            Hy100D_aComm.Open()
            ShapeComm.BackColor = System.Drawing.Color.Red
            lblComm.Text = "端口打开"
            m_CommOKFlag = True
        Else
            ShapeComm.BackColor = System.Drawing.Color.Black
            lblComm.Text = "端口关闭"
            m_CommOKFlag = False
        End If
        Exit Sub
HY100D_MSCOMM1_error:
        ShapeComm.BackColor = System.Drawing.Color.Black
        lblComm.Text = "端口关闭"
        m_CommOKFlag = False
    End Sub
    Private Sub Hy100Comm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close and hiding the form keeps the port and its settings alive, so the
        ' form can be shown again.
        e.Cancel = True
        MyBase.Visible = False
    End Sub
    Private Sub Hy100Comm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.ComboCommPort.Items.Add("COM1")
        Me.ComboCommPort.Items.Add("COM2")
        Me.ComboCommPort.Items.Add("COM3")
        Me.ComboCommPort.Items.Add("COM4")
        ' HyCfgD.ComboCommPort must lie in 0 to 3, or setting SelectedIndex throws.
        Me.ComboCommPort.SelectedIndex = HyCfgD.ComboCommPort
        Me.ComboCommSpeed.Items.Add("1200")
        Me.ComboCommSpeed.Items.Add("2400")
        Me.ComboCommSpeed.Items.Add("4800")
        Me.ComboCommSpeed.Items.Add("9600")
        Me.ComboCommSpeed.Items.Add("19200")
        Me.ComboCommSpeed.Items.Add("38400")
        Me.ComboCommSpeed.Items.Add("57600")
        Me.ComboCommSpeed.Items.Add("115200")
        Me.ComboCommSpeed.SelectedIndex = HyCfgD.ComboCommSpeed
    End Sub

    Private Sub TimerComm_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerComm.Tick
        If Not m_CommOKFlag Then Exit Sub
        On Error GoTo HY100D_TimerComm_error
        Dim aWith As System.IO.Ports.SerialPort
        Dim l_BytesToRead As Integer
        Dim aByte() As Byte
        aWith = Hy100D_aComm
        l_BytesToRead = aWith.BytesToRead
        If l_BytesToRead > 0 Then
            ReDim aByte(l_BytesToRead - 1)
            ' Read may return fewer bytes than BytesToRead reported, so the array is trimmed to
            ' the actual count. For example, if 10 are available and 8 are read, the array shrinks
            ' to 8.
            l_BytesToRead = aWith.Read(aByte, 0, l_BytesToRead)
            ReDim Preserve aByte(l_BytesToRead - 1)
            ' Appending lets a frame split across several ticks build up in one string. Resetting
            ' TimeWaitStart makes GetNotDataTickLong measure time since the last byte.
            HyCfgD.DataGetStr = HyCfgD.DataGetStr & geCls.Trans_Bytes_ASCIIStr(aByte)
            HyCfgD.TimeWaitStart = geCls.TickTimeGet()
        End If
        Exit Sub
HY100D_TimerComm_error:
        ' Any read error stops polling until the port is reopened.
        ShapeComm.BackColor = System.Drawing.Color.Black
        lblComm.Text = "端口关闭"
        m_CommOKFlag = False
    End Sub
    Public Function GetNotDataTickLong() As Integer
        GetNotDataTickLong = geCls.TickTimeGetLong(HyCfgD.TimeWaitStart)
    End Function

    Private Sub CmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOpen.Click
        CommOpenRefresh(True)
        MyBase.Visible = False
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        CommOpenRefresh(False)
        MyBase.Visible = False
    End Sub
End Class
