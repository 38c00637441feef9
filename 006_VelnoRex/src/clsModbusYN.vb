' Builds outgoing request frames for two serial protocols and checks incoming ones.
' CommSetCommData_HILON builds a frame that starts with '@' and ends with an XOR checksum.
' CommData_SetData builds a frame that opens with bytes 235,144 and closes with a CRC and &H16.
' CommData_VerifyData takes received text holding one byte per character. When the HILON flag in
' HyCfgD is set, it first unwraps the '@' frame with CommData_Verify_HILON. When the Modbus flag
' is set, it then checks station and CRC on what remains. Both steps rewrite DataGetStr in place,
' so the Modbus step works on the HILON payload.
Option Strict Off
Option Explicit On
Public Class clsModbusYN

    '函数:
    '   组合提高系统解码设置报文
    '输入参数:
    '   DDCNo-DDC站号
    '   setStr-设置的字符串
    '返回值:
    '   得到的发送数组

    Function CommSetCommData_HILON(ByRef DDCNo As Short, ByRef setStr As String, ByRef aByte() As Byte) As Boolean
        '07 D3 3F 5C 30 30 30 30 C0 30
        On Error GoTo ErrM
        Dim RectSetStr As String
        Dim setByteSum As Short
        Dim i As Short
        Dim CheckByt As Byte
        setByteSum = Len(setStr)
        ' The frame is the n string bytes plus five: '@', length, station, checksum and a trailing
        ' zero. For example, a 3-character setStr gives indices 0 to 7 with the checksum at 6.
        ReDim aByte(setByteSum + 4)
        CheckByt = 0
        aByte(0) = &H40 '起始符:”@”
        CheckByt = CheckByt Xor aByte(0)
        ' The length counts station and checksum along with the data (n+2). A value above 255
        ' makes CByte raise, and the handler then leaves the result False.
        aByte(1) = CByte(setByteSum + 2) '数据长度
        CheckByt = CheckByt Xor aByte(1)
        aByte(2) = CByte(DDCNo)
        CheckByt = CheckByt Xor aByte(2)

        For i = 0 To (setByteSum - 1)
            ' A character code above 255 cannot fit a Byte, so the assignment raises and also ends
            ' in the handler.
            aByte(3 + i) = AscW(Mid$(setStr, i + 1, 1)) '通信号
            CheckByt = CheckByt Xor aByte(3 + i) '求校验位
        Next i
        aByte(setByteSum + 3) = CheckByt ' 校验和
        aByte(setByteSum + 4) = &H0
        ' This is reached only when every step succeeded, because an error jumps past it and the
        ' result stays False.
        CommSetCommData_HILON = True
ErrM:
    End Function

    '函数:
    '   组合MODBUS协议设置报文
    '输入参数:
    '   DDCNoL-DDC站号低位
    '   DDCNoH-DDC站号高位
    '   setStr-设置的字符串
    '返回值:
    '   得到的发送数组
    Function CommData_SetData(ByRef DDCNoL As Short, ByRef DDCNoH As Short, ByRef setStr As String, ByRef aByte() As Byte) As Boolean
        Dim SetStrSumByteS As Short 'ASC码个数
        Dim SetStrSumByteH As Short 'Hex码个数
        Dim i As Short
        Dim k As Short
        On Error GoTo ErrM
        Dim CrcStrMid As String
        Dim CrcCode As String
        SetStrSumByteS = Len(setStr)
        ' The total is n+9 bytes: two start bytes, length, zero, two station bytes, n data bytes,
        ' two CRC bytes and the end byte, so the top index is n+8.
        SetStrSumByteH = SetStrSumByteS + 9 - 1
        ReDim aByte(SetStrSumByteH)
        k = 0
        '235,144为主动发送部
        aByte(k + 0) = 235 '&HEB
        aByte(k + 1) = 144 '&H90
        ' The length field is n-1, so an empty setStr gives -1, which cannot be stored in a Byte
        ' and goes to the handler.
        aByte(k + 2) = SetStrSumByteS - 1
        aByte(k + 3) = 0
        aByte(k + 4) = CByte(DDCNoL)
        aByte(k + 5) = CByte(DDCNoH)
        k = 6
        For i = 0 To SetStrSumByteS - 1
            aByte(k + i) = AscW(Mid$(setStr, i + 1, 1)) '通信号
        Next i
        k = k + SetStrSumByteS
        CrcStrMid = ""
        ' Collects the k-2 bytes from index 2 through the last data byte, one character each. For
        ' n=4, k is 10 and indices 2 to 9 feed the CRC.
        For i = 0 To k - 2 - 1
            CrcStrMid = CrcStrMid & ChrW(aByte(2 + i))
        Next i
        CrcCode = ModBusCls.Crc16(CrcStrMid)
        ' The first two characters of the CRC string become the check bytes. For n=4 they land at
        ' indices 10 and 11, and &H16 lands at 12.
        aByte(k + 0) = AscW(Mid$(CrcCode, 1, 1))
        aByte(k + 1) = AscW(Mid$(CrcCode, 2, 1))
        k = k + 2
        aByte(k) = &H16
        k = k + 1
        Exit Function
ErrM:
        ErrCls.ErrorMsgSet(-1, "clsModBusYN.CommData_SetData(" & Format(DDCNoL) & "," & setStr _
                & ",aByte()) : " & Err.Description)
    End Function

    '函数:
    '   解码提高部HD07-21MS型报文
    '输入参数:
    '   DataGetStr-带校验位的字符串
    '输出参数:
    '   DataGetStr-去掉校验位的字符串
    '   elsestr-最后不匹配的字符串
    '返回值:
    '   布尔型-True表示解码成功,False表示解码失败

    Private Function CommData_Verify_HILON(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        CommData_Verify_HILON = False
        Dim i As Short
        Dim length As Short
        Dim CheckByt As Byte
        '------------去掉不是头部的数据
        Do While Len(DataGetStr) > 0 And AscW(Mid$(DataGetStr, 1, 1)) <> &H40
            DataGetStr = Mid$(DataGetStr, 2, Len(DataGetStr) - 1)
        Loop
        ' The second character is the length byte (n+2 from the encoder). With fewer than two
        ' characters left, AscW raises and the error reaches the caller's handler.
        length = AscW(Mid$(DataGetStr, 2, 1))
        If Len(DataGetStr) < length + 2 Then
            ' A short frame is kept whole for the next read. On a bad one, elsestr starts one past
            ' the '@', so the next scan looks for a later '@'.
            elsestr = DataGetStr
            Exit Function
        End If
        CheckByt = 0
        ' The XOR covers positions 1 to length+1 ('@', length, station, data), the same bytes the
        ' encoder folded into the checksum that sits at position length+2.
        For i = 0 To length
            CheckByt = CheckByt Xor AscW(Mid$(DataGetStr, i + 1, 1))
        Next i
        If CheckByt <> AscW(Mid$(DataGetStr, length + 2, 1)) Then
            elsestr = Mid$(DataGetStr, 2)
            Exit Function
        End If
        ' Whatever follows the checksum is kept for the next frame.
        elsestr = Mid$(DataGetStr, length + 3)
        ' This drops the first three bytes and keeps the length-2 payload characters. For length 6
        ' that is positions 4 to 7.
        DataGetStr = Mid$(DataGetStr, 4, length - 2)
        CommData_Verify_HILON = True
    End Function
    '函数:
    '   解码ModBus协议报文
    '输入参数:
    '   DataGetStr-带校验位的字符串
    '输出参数:
    '   DataGetStr-去掉校验位的字符串
    '   elsestr-最后不匹配的字符串
    '返回值:
    '   布尔型-True表示解码成功,False表示解码失败

    Function CommData_VerifyData(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        On Error GoTo ErrM
        CommData_VerifyData = False
        Dim i As Short
        Dim length As Short
        Dim CheckByt As Byte

        If HyCfgD.DDCHilonFlag = True Then
            If CommData_Verify_HILON(DataGetStr, elsestr) = False Then Exit Function
        End If

        If HyCfgD.DDCModbusFlag = True Then
            ' Leading zero bytes are skipped before the station byte is read.
            Do While Len(DataGetStr) > 0 And AscW(Mid$(DataGetStr, 1, 1)) = &H0
                DataGetStr = Mid$(DataGetStr, 2, Len(DataGetStr) - 1)
            Loop
            ' The received station is recorded before filtering, so it updates even when the frame
            ' is then rejected.
            HyCfgD.DDCNoReal = AscW(Mid$(DataGetStr, 1, 1))
            ' A DDCHardNo of 255 accepts any station, while any other value must equal the first
            ' byte.
            If HyCfgD.DDCHardNo <> 255 Then
                If AscW(Mid$(DataGetStr, 1, 1)) <> HyCfgD.DDCHardNo Then
                    Exit Function
                End If
            End If
            ' A set high bit on the function byte marks an error reply, which is taken as a fixed
            ' two-byte body. Otherwise the third byte counts the data bytes.
            If (AscW(Mid$(DataGetStr, 2, 1)) And &H80) <> &H80 Then       '增加收到出错的返回
                length = AscW(Mid$(DataGetStr, 3, 1))
                ' A full reply needs station, function, count, length data bytes and two CRC
                ' bytes, length+5 in all. A shorter string returns False and is left unchanged.
                If Len(DataGetStr) < length + 5 Then
                    Exit Function
                End If
                If ModBusCls.CRC16OK(DataGetStr, length + 3) = False Then Exit Function
            Else
                length = 2
            End If
            ' Keeps function, count and data, dropping station and CRC, so for length 4 that is
            ' positions 2 to 7. On the error path it keeps function, code and the two characters
            ' after them.
            DataGetStr = Mid$(DataGetStr, 2, length + 2)
            CommData_VerifyData = True
            GoTo HYCZ_DataGetErr
        Else
            ' Without the Modbus flag, success rests only on the HILON step, or is True outright
            ' when that flag is also off.
            CommData_VerifyData = True
            Exit Function
        End If

HYCZ_DataGetErr:
        Exit Function
ErrM:
        ErrCls.ErrorMsgSet(-1, "HYCZFX20Cls.CommData_VerifyData(" & DataGetStr _
                & ") : " & Err.Description)
    End Function

End Class
