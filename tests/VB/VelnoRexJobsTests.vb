Imports System.Data
Imports System.Diagnostics
Imports System.Windows.Forms
Imports VelnoRex

''' <summary>
''' VelnoRex's jobs (its database helpers are in DbOperationTests), and the string, CRC and frame
''' checks the client relies on. One class, so the tests that share HyCfgD and the forms run one
''' after another.
''' </summary>
Public Class VelnoRexJobsTests
    Private Function NewTempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub ClientStringHelpers()
        Dim name As String = ""
        Assert.Equal("/opt/fax", geCls.StrGetLastStrInStr("/opt/fax/ZenroRel.exe", name, "/"))
        Assert.Equal("ZenroRel.exe", name)
        Assert.Equal("a,b,c", geCls.StrChangeStrCharToChar("a，b，c", "，", ","))
    End Sub

    <Fact>
    Public Sub ModbusCrcAndRoundTrip()
        Dim m As New clsModbusCls With {.m_DDCHardNo = 1}
        Assert.Equal(ChrW(&H84) & ChrW(&HA), m.Crc16(Chr(1) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)))
        Dim b() As Byte = Nothing, rest As String = ""
        m.CommData_SetData(1, Chr(3) & Chr(2) & Chr(0) & Chr(9), b)
        Dim s As String = geCls.Trans_Bytes_ASCIIStr(b)
        Assert.True(m.CommData_VerifyData(s, rest))
        Assert.Equal(Chr(3) & Chr(2) & Chr(0) & Chr(9), Left(s, 4))
    End Sub

    <Fact>
    Public Sub BadCrcIsRefused()
        Dim m As New clsModbusCls With {.m_DDCHardNo = 1}
        Dim b() As Byte = Nothing, rest As String = ""
        m.CommData_SetData(1, Chr(3) & Chr(2) & Chr(0) & Chr(9), b)
        b(b.Length - 1) = b(b.Length - 1) Xor 1
        Assert.False(m.CommData_VerifyData(geCls.Trans_Bytes_ASCIIStr(b), rest))

        ' clsModbusYN: a reply whose data byte changed on the way is refused; a sound one comes
        ' back without its CRC.
        HyCfgD.DDCModbusFlag = True : HyCfgD.DDCHilonFlag = False : HyCfgD.DDCHardNo = 1
        m.CommData_SetData(1, Chr(3) & Chr(2) & Chr(0) & Chr(9), b)
        Dim s As String = geCls.Trans_Bytes_ASCIIStr(b)
        Assert.False(ModBusYN.CommData_VerifyData(Left(s, 4) & Chr(8) & Mid(s, 6), rest))
        Assert.True(ModBusYN.CommData_VerifyData(s, rest))
        Assert.Equal(Chr(3) & Chr(2) & Chr(0) & Chr(9), s)
    End Sub

    <Fact>
    Public Sub ConversionsRoundTrip()
        Assert.Equal(Chr(0) & Chr(0) & ChrW(&HC0) & ChrW(&H3F), geCls.DataSingleTo4Byte(1.5F))
        Assert.Equal(-2.25F, geCls.Data4ByteToSingle(geCls.DataSingleTo4Byte(-2.25F)))
        Assert.Equal("0102FF", geCls.GetHexStrFrombStr(geCls.Trans_HexStr_ASCIIStr("0102FF")))
        Assert.Equal(-1234L, geCls.Calc_Trans_BCDToLong(geCls.Calc_Trans_LongToBCD(-1234, 2, True), 2, True))
        Assert.Equal("13800,138#", geCls.Trans_Ascii_PhoneNum(geCls.Trans_PhoneNum_Ascii("13800,138#")))
        Dim b() As Byte = Nothing
        Assert.True(geCls.Trans_ASCIIStr_Bytes("AB", b))
        Assert.Equal(New Byte() {65, 66}, b)
        Assert.Equal(Chr(0) & "A", geCls.CmdHzk_HZTrans("A"))
    End Sub

    <Fact>
    Public Sub DelayWaitsByTickCount()
        Dim t0 As Integer = geCls.TickTimeGet()
        geCls.DelayMs(50)
        Assert.InRange(geCls.TickTimeGetLong(t0), 50, 5000)
        Assert.True(geCls.TickTimeIsArrived(t0, 50))
        Assert.True(geCls.TickTimeIsArrived(#1/1/2026#, #1/3/2026#, 60000))
    End Sub

    ' A Modbus frame inside a HILON frame (clsModbusHY), and a bare HILON frame (clsModbusYN).
    <Fact>
    Public Sub HilonFramesRoundTrip()
        Dim b() As Byte = Nothing, rest As String = "", s As String
        HyCfgD.DDCModbusFlag = True : HyCfgD.DDCHilonFlag = True : HyCfgD.DDCHardNo = 1
        ModBusHY.CommData_SetData(1, Chr(3) & Chr(2) & Chr(0) & Chr(9), b)
        s = geCls.Trans_Bytes_ASCIIStr(b)
        Assert.True(ModBusHY.CommData_VerifyData(s, rest))
        Assert.Equal(Chr(1) & Chr(3) & Chr(2) & Chr(0) & Chr(9) & ModBusCls.Crc16(Chr(1) & Chr(3) & Chr(2) & Chr(0) & Chr(9)), s)
        Assert.Equal(1S, HyCfgD.DDCNoReal)
        ' A frame split across two reads: the first part is kept whole and joins the second.
        s = geCls.Trans_Bytes_ASCIIStr(b)
        Dim part As String = Left(s, 3)
        Assert.False(ModBusHY.CommData_VerifyData(part, rest))
        part = rest & Mid(s, 4)
        Assert.True(ModBusHY.CommData_VerifyData(part, rest))

        HyCfgD.DDCModbusFlag = False
        Assert.True(ModBusYN.CommSetCommData_HILON(5, "AB", b))
        s = geCls.Trans_Bytes_ASCIIStr(b)
        Assert.True(ModBusYN.CommData_VerifyData(s, rest))
        Assert.Equal("AB", s)
        HyCfgD.DDCHilonFlag = False
    End Sub

    ' The HY100 form against the stand-in device (stubs/device/hy100dev.c) on COM1.
    <Fact>
    Public Sub Hy100FormReadsDeviceRegisters()
        Dim psi As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hy100dev"), "COM1 1 7 300")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim dev As Process = Process.Start(psi)
        Try
            dev.StandardOutput.ReadLine()
            HyCfgD.ComboCommPort = 0 : HyCfgD.ComboCommSpeed = 3
            HyCfgD.DDCModbusFlag = True : HyCfgD.DDCHilonFlag = False : HyCfgD.DDCHardNo = 1
            Hy100Comm.TimerComm.Enabled = False
            Hy100Comm.TimerComm.Enabled = True
            Hy100Comm.Show()
            Hy100Comm.CmdOpen.PerformClick()
            Assert.True(Hy100Comm.Hy100D_aComm.IsOpen)

            Dim req() As Byte = Nothing
            ModBusHY.CommData_SetData(1, Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(2), req)
            HyCfgD.DataGetStr = ""
            Hy100Comm.CommSendData(req)
            Dim t0 As Integer = geCls.TickTimeGet()
            Do While Len(HyCfgD.DataGetStr) < 9 And Not geCls.TickTimeIsArrived(t0, 5000)
                geCls.DelayMs(10)
            Loop
            Dim reply As String = HyCfgD.DataGetStr, rest As String = ""
            Assert.True(ModBusHY.CommData_VerifyData(reply, rest))
            Assert.Equal(Chr(1) & Chr(3) & Chr(4) & Chr(0) & Chr(7) & Chr(1) & Chr(44), Left(reply, 7))

            Hy100Comm.Show()
            Hy100Comm.CmdClose.PerformClick()
            Assert.False(Hy100Comm.Hy100D_aComm.IsOpen)
        Finally
            Process.Start("/bin/kill", CStr(dev.Id)).WaitForExit()
            dev.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub SendOnClosedPortReportsFailure()
        Using boxes As New MessageBoxes
            Call New frmHy100Comm().CommSendData(New Byte() {1, 3})
            Assert.Contains("端口没有打开", String.Join(vbLf, boxes.Texts))
        End Using
    End Sub

    <Fact>
    Public Sub GridGoesIntoWorkbookFile()
        Dim xls As String = Path.Combine(NewTempDir(), "out.xls")
        Using s As New FileStream(xls, FileMode.Create)
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
            wb.CreateSheet("Sheet1").CreateRow(3).CreateCell(3).SetCellValue("keep")
            wb.Write(s)
        End Using
        Dim t As New DataTable
        t.Columns.Add("name")
        t.Columns.Add("n", GetType(Integer))
        t.Columns.Add("d", GetType(Date))
        t.Rows.Add("a", 5, #3/1/2024 9:30:00 AM#)
        t.Rows.Add("b", 7, #3/2/2024#)
        Assert.Equal(0, New clsDataExcel().PrintDataFromGridToExcel(xls, t, 1, 0))
        Using s As New FileStream(xls, FileMode.Open, FileAccess.Read)
            Dim sheet As NPOI.SS.UserModel.ISheet = NPOI.SS.UserModel.WorkbookFactory.Create(s).GetSheetAt(0)
            Assert.Equal("a", sheet.GetRow(1).GetCell(0).StringCellValue)
            Assert.Equal(7.0, sheet.GetRow(2).GetCell(1).NumericCellValue)
            Assert.True(NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(sheet.GetRow(1).GetCell(2)))
            Assert.Equal(#3/1/2024 9:30:00 AM#, sheet.GetRow(1).GetCell(2).DateCellValue.Value)
            Assert.Equal("keep", sheet.GetRow(3).GetCell(3).StringCellValue)
        End Using
        ' Past the last column an .xls sheet has: the failure is reported.
        Assert.Equal(-1, New clsDataExcel().PrintDataFromGridToExcel(xls, t, 0, 300))
    End Sub

    <Fact>
    Public Sub ErrorLogGoesToWindowsDirectory()
        Dim dir As String = NewTempDir()
        Directory.CreateDirectory(Path.Combine(dir, "system"))
        Environment.SetEnvironmentVariable("KERNEL32_WINDIR", dir)
        Dim e As New clsErrorCls
        Environment.SetEnvironmentVariable("KERNEL32_WINDIR", Nothing)
        e.ProjectName = "T"
        e.ProcessMethod = clsErrorCls.ProcMethodType.PM_WRITELOG
        e.ErrorMsgSet(7, "port lost")
        Dim logs() As String = Directory.GetFiles(Path.Combine(dir, "system"), "FZ_DNAS_ERROR_T_*.dat")
        Assert.Single(logs)
        Assert.Contains("port lost", File.ReadAllText(logs(0)))
    End Sub

    ' A player on PATH (here a script standing for aplay) gets the sound file.
    <Fact>
    Public Sub PlaySoundHandsFileToPlayer()
        Dim dir As String = NewTempDir()
        File.WriteAllText(Path.Combine(dir, "aplay"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & dir & "/played""" & vbLf)
        Process.Start("/bin/chmod", "+x """ & Path.Combine(dir, "aplay") & """").WaitForExit()
        Dim wav As String = Path.Combine(dir, "新 传真.wav")
        File.WriteAllBytes(wav, New Byte(43) {})
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            geCls.PlaySoundFile(wav)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Dim t0 As Integer = geCls.TickTimeGet()
        Do Until File.Exists(Path.Combine(dir, "played")) Or geCls.TickTimeIsArrived(t0, 5000)
            Threading.Thread.Sleep(20)
        Loop
        Threading.Thread.Sleep(100)
        Assert.Equal(wav, File.ReadAllText(Path.Combine(dir, "played")).Trim())
    End Sub
End Class
