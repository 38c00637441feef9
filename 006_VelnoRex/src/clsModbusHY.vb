' Applies the same send and receive framing as clsModbusCls, but the mode flags and addresses come
' from HyCfgD and the CRC from ModBusCls, so those must be set up before any call.
' CommData_SetData builds outgoing bytes, optionally wrapping a Modbus frame in HILON.
' CommData_VerifyData unwraps HILON through CommData_Verify_HILON before checking the Modbus part.
' Unlike clsModbusCls, the file-record builders honour the HILON flag, CRCs are checked only for
' some function codes, and a verified reply keeps its address byte.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Public Class clsModbusHY
    ''' <summary>
    ''' Same HILON layout: 0x40, payload length + 2, DDCNo, payload, XOR checksum, trailing 0. The
    ''' result is True, or False when an overflow leaves aByte partly written.
    ''' </summary>
    Public Function CommSetCommData_HILON(ByRef DDCNo As Short, ByRef setStr As String, ByRef aByte() As Byte) As Boolean
        Dim sendLen As Short
        Dim j As Short
        Dim checkSum As Byte
        On Error GoTo errProc

        sendLen = Len(setStr)
        ReDim aByte(sendLen + 4)
        checkSum = 0
        aByte(0) = &H40S
        checkSum = checkSum Xor aByte(0)
        ' This Byte holds at most 253 + 2, so a longer payload ends in errProc with aByte partly
        ' built.
        aByte(1) = sendLen + 2
        checkSum = checkSum Xor aByte(1)
        aByte(2) = DDCNo
        checkSum = checkSum Xor aByte(2)
        For j = 0 To sendLen - 1
            aByte(3 + j) = AscW(Mid(setStr, j + 1, 1))
            checkSum = checkSum Xor aByte(3 + j)
        Next j
        aByte(sendLen + 3) = checkSum
        aByte(sendLen + 4) = 0
        CommSetCommData_HILON = True

errProc:

    End Function

    ''' <summary>
    ''' Flags are read from HyCfgD on each call, so changing them there changes the framing of the
    ''' next frame built.
    ''' </summary>
    Public Function CommData_SetData(ByRef DDCNo As Short, ByRef setStr As String, ByRef aByte() As Byte) As Boolean
        On Error GoTo errHandle
        If HyCfgD.DDCModbusFlag Then
            Dim SendLen As Short
            Dim Tmp, crc As String
            Dim Tmp2, i As Short

            SendLen = Len(setStr)
            ReDim aByte(SendLen + 2)
            aByte(0) = DDCNo
            For i = 0 To SendLen - 1
                aByte(1 + i) = AscW(Mid(setStr, i + 1, 1))
            Next i
            Tmp = ChrW(DDCNo) & setStr
            ' The CRC comes from ModBusCls, over the same address-plus-payload string whose bytes
            ' are already in aByte.
            crc = ModBusCls.Crc16(Tmp)
            aByte(SendLen + 1) = AscW(Mid(crc, 1, 1))
            aByte(SendLen + 2) = AscW(Mid(crc, 2, 1))
            If HyCfgD.DDCHilonFlag Then
                Tmp = ""
                For Tmp2 = 0 To SendLen + 2
                    Tmp = Tmp & ChrW(aByte(Tmp2))
                Next Tmp2
                CommSetCommData_HILON(DDCNo, Tmp, aByte)
                Exit Function
            End If
        Else
            If HyCfgD.DDCHilonFlag Then
                CommSetCommData_HILON(DDCNo, setStr, aByte)
            Else
                Dim SendLen As Short
                Dim Tmp2 As Short
                SendLen = Len(setStr)
                ReDim aByte(SendLen - 1)
                For Tmp2 = 0 To SendLen - 1
                    aByte(Tmp2) = AscW(Mid(setStr, Tmp2 + 1, 1))
                Next Tmp2
            End If
        End If
        Exit Function

errHandle:
        ErrCls.ErrorMsgSet(-1, "HYCZFX20Cls.CommData_SetData(" & Format(DDCNo) & "," & setStr & ",aByte()) : " & Err.Description)
    End Function

    ''' <summary>
    ''' Public here, so other code can unwrap a HILON frame directly; DataGetStr and elsestr are
    ''' both changed in place.
    ''' </summary>
    Public Function CommData_Verify_HILON(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        Dim ok As Boolean
        Dim tmpAsc As Byte
        Dim i, aLen As Short

        ok = False
        Do While Len(DataGetStr) > 0 And AscW(Mid(DataGetStr, 1, 1)) <> &H40S
            DataGetStr = Mid(DataGetStr, 2, Len(DataGetStr) - 1)
        Loop

        ' L is payload length + 2, so start, length, DDCNo and payload fill L + 1 characters and
        ' the checksum sits at L + 2; the trailing 0 is not needed for the check.
        aLen = AscW(Mid(DataGetStr, 2, 1))
        'not enough data length so quit now

        If Len(DataGetStr) < aLen + 2 Then
            elsestr = DataGetStr
            CommData_Verify_HILON = ok
            Exit Function
        Else

            tmpAsc = 0
            For i = 0 To aLen
                tmpAsc = tmpAsc Xor AscW(Mid(DataGetStr, i + 1, 1))
            Next i

            'CHECKSUM ERROR
            If tmpAsc <> AscW(Mid(DataGetStr, aLen + 2, 1)) Then
                elsestr = Mid(DataGetStr, 2)
                CommData_Verify_HILON = ok
                Exit Function
            Else
                ' Whatever is kept for the next read begins with the frame's trailing 0.
                elsestr = Mid(DataGetStr, aLen + 3)


                'save data
                DataGetStr = Mid(DataGetStr, 4, aLen - 2)
                ok = True

            End If
        End If
        CommData_Verify_HILON = ok
    End Function

    Public Function CommData_VerifyData(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        'Verify the data
        On Error GoTo errHandle
        Dim Tmp As Boolean
        Tmp = False

        If HyCfgD.DDCHilonFlag Then
            If (CommData_Verify_HILON(DataGetStr, elsestr) = False) Then
                Exit Function
            End If
        End If
        Dim byteCount, Tmp2 As Short
        If HyCfgD.DDCModbusFlag Then
            'Number of verify data OK;
            Do While Len(DataGetStr) > 0 And AscW(Mid(DataGetStr, 1, 1)) = 0
                DataGetStr = Mid(DataGetStr, 2, Len(DataGetStr) - 1)
            Loop
            ' Written before the address check, so HyCfgD.DDCNoReal reflects the last reply read
            ' even when it is rejected.
            HyCfgD.DDCNoReal = AscW(Mid(DataGetStr, 1, 1))
            If HyCfgD.DDCHardNo <> 255 Then
                If AscW(Mid(DataGetStr, 1, 1)) <> HyCfgD.DDCHardNo Then
                    Exit Function
                End If
            End If

            If (AscW(Mid(DataGetStr, 2, 1)) And &H80) <> &H80 Then
                byteCount = AscW(Mid(DataGetStr, 3, 1))
                If Len(DataGetStr) < byteCount + 5 Then
                    Exit Function
                End If
                If AscW(Mid(DataGetStr, 2, 1)) <> &H33 Then
                    ' Only function codes up to 3 get a CRC check; any other code except 0x33
                    ' passes on the count + 5 length check alone.
                    If AscW(Mid(DataGetStr, 2, 1)) <= &H3 Then
                        'check if crc-16 is correct
                        If ModBusCls.CRC16OK(DataGetStr, byteCount + 3) = False Then
                            Exit Function
                        End If
                    End If
                Else
                    If ModBusCls.CRC16OK(DataGetStr, AscW(Mid(DataGetStr, 6, 1)) + 6) = False Then
                        Exit Function
                    End If
                End If

            Else
                byteCount = 2
            End If
            ' The address byte stays at the front of DataGetStr on success.
            CommData_VerifyData = True
        Else
            CommData_VerifyData = True
        End If

        Exit Function

errHandle:
        ErrCls.ErrorMsgSet(-1, "HYCZFX20Cls.CommData_VerifyData(" & DataGetStr & ") : " & Err.Description)
    End Function

    ''' <summary>
    ''' RecNo and RecSize are Integer here, so values up to 65535 fit; 40000 splits into 156 and 64.
    ''' With HILON on, the 12-character frame becomes the payload of a 17-byte HILON frame;
    ''' otherwise its characters are copied byte by byte into aByte.
    ''' </summary>
    Public Function CommData_SetData_ReadFile(ByRef DDCNo As Short, ByRef FileNo As Short,
                                              ByRef RecNo As Integer, ByRef RecSize As Integer,
                                              ByRef aByte() As Byte) As String
        Dim Tmp As String
        Dim i As Short
        Tmp = gecls.Chr_8Bit(DDCNo) & gecls.Chr_8Bit(20) & gecls.Chr_8Bit(7) & gecls.Chr_8Bit(6)
        Tmp = Tmp & gecls.Chr_8Bit(FileNo \ 256) & gecls.Chr_8Bit(FileNo Mod 256) _
          & gecls.Chr_8Bit(RecNo \ 256) & gecls.Chr_8Bit(RecNo Mod 256) _
          & gecls.Chr_8Bit(RecSize \ 256) & gecls.Chr_8Bit(RecSize Mod 256)
        Tmp = Tmp & ModBusCls.Crc16(Tmp)
        ' The return value is always the plain Modbus frame, even when aByte holds the HILON form.
        CommData_SetData_ReadFile = Tmp
        If HyCfgD.DDCHilonFlag Then
            CommSetCommData_HILON(DDCNo, Tmp, aByte)
        Else
            ReDim aByte(Len(Tmp) - 1)
            For i = 0 To Len(Tmp) - 1
                aByte(i) = AscW(Mid(Tmp, i + 1, 1))
            Next i
        End If
    End Function

    Public Function CommData_SetData_WriteFile(ByRef DDCNo As Short, ByRef FileNo As Short, ByRef RecNo As Short, ByRef RecSize As Short, ByRef dataStr As String, ByRef aByte() As Byte) As String
        Dim Tmp As String
        Dim i As Short
        Tmp = gecls.Chr_8Bit(DDCNo) & gecls.Chr_8Bit(21) & gecls.Chr_8Bit(7 + Len(dataStr)) & gecls.Chr_8Bit(6)
        Tmp = Tmp & gecls.Chr_8Bit(FileNo \ 256) & gecls.Chr_8Bit(FileNo Mod 256) _
        & gecls.Chr_8Bit(RecNo \ 256) & gecls.Chr_8Bit(RecNo Mod 256) _
        & gecls.Chr_8Bit(RecSize \ 256) & gecls.Chr_8Bit(RecSize Mod 256)
        Tmp = Tmp & dataStr
        Tmp = Tmp & ModBusCls.Crc16(Tmp)
        CommData_SetData_WriteFile = Tmp
        If HyCfgD.DDCHilonFlag Then
            CommSetCommData_HILON(DDCNo, Tmp, aByte)
        Else
            ' The extra 0 after the CRC reaches aByte only; the return value was set before it and
            ' ends at the CRC.
            Tmp = Tmp & gecls.Chr_8Bit(0)
            ReDim aByte(Len(Tmp) - 1)
            For i = 0 To Len(Tmp) - 1
                aByte(i) = AscW(Mid(Tmp, i + 1, 1))
            Next i
        End If
    End Function
End Class
