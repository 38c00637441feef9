''' <summary>
''' Example (README): opens the HY100 port form on COM1 at 9600 baud, reads holding registers 0 and 1
''' of the device at address 1 with Modbus function 3, and shows the reply once ModBusHY verified it.
''' </summary>
Module Hy100Example
    Sub Main()
        Dim req() As Byte = Nothing, reply As String, rest As String = ""
        HyCfgD.ComboCommPort = 0 : HyCfgD.ComboCommSpeed = 3
        HyCfgD.DDCModbusFlag = True : HyCfgD.DDCHardNo = 1
        Hy100Comm.Show()
        Hy100Comm.CmdOpen.PerformClick()
        ModBusHY.CommData_SetData(1, Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(2), req)
        Hy100Comm.CommSendData(req)
        geCls.DelayMs(500)
        reply = HyCfgD.DataGetStr
        If ModBusHY.CommData_VerifyData(reply, rest) Then
            Console.WriteLine("verified reply: " & geCls.Trans_ASCIIStr_HexStr(reply, True))
            MsgBox("verified reply: " & geCls.Trans_ASCIIStr_HexStr(reply, True), , MSGBOXTITLE)
        Else
            Console.WriteLine("no verified reply: " & geCls.Trans_ASCIIStr_HexStr(HyCfgD.DataGetStr, True))
        End If
    End Sub
End Module
