' Builds and checks serial frames for devices addressed by a DDC number, in two framings that can
' be stacked: Modbus RTU style (address, payload, CRC-16) and HILON (0x40 start byte, length byte,
' XOR checksum). The two public flags steer both CommData_SetData on the send side and
' CommData_VerifyData on the receive side, so they must match the device before either is called.
' When both flags are on, a Modbus frame is built first and then wrapped in HILON, and replies are
' unwrapped from HILON before the Modbus address and CRC are checked. File-record read and write
' requests are built separately and ignore both flags.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Public Class clsModbusCls
    ''' <summary>
    ''' When True, outgoing payloads get an address byte and CRC-16, and replies are checked for
    ''' address, length and CRC.
    ''' </summary>
    Public m_DDCModbusFlag As Boolean
    ''' <summary>
    ''' When True, frames are wrapped in, or unwrapped from, the HILON envelope; with the Modbus
    ''' flag also on, the whole Modbus frame becomes the HILON payload.
    ''' </summary>
    Public m_DDCHilonFlag As Boolean
    ''' <summary>
    ''' Address byte of the last reply read by CommData_VerifyData, stored before the address check,
    ''' so it changes even for a rejected reply.
    ''' </summary>
    Public m_DDCNoReal As Short
    ''' <summary>
    ''' Address a reply must carry, where 255 accepts any address; it starts at 0, so until set only
    ''' replies from address 0 pass.
    ''' </summary>
    Public m_DDCHardNo As Short

    ''' <summary>
    ''' Modbus form of CRC-16: start at 0xFFFF, XOR in each byte, then shift right eight times,
    ''' XOR-ing 0xA001 whenever a 1 bit falls out. A character above 255 does not fit a Byte, and
    ''' that exception yields two zero characters.
    ''' </summary>
    Function Crc16(ByRef aStr As String) As String
        Dim aByte() As Byte
        Dim i, j As Short
        Dim aLen As Short
        Dim Crc, Flag As Integer

        Try
            aLen = Len(aStr)
            ReDim aByte(aLen + 1)
            For i = 0 To aLen - 1
                aByte(i) = AscW(Mid(aStr, i + 1, 1))
            Next

            Crc = &HFFFF%     '初始值不变       
            Flag = &HA001%
            For i = 0 To aLen - 1
                Crc = Crc Xor aByte(i)
                For j = 0 To 7
                    Flag = Crc And 1
                    ' Crc stays within 0 to 0xFFFF, so integer division by 2 is a plain right
                    ' shift.
                    Crc = Crc \ 2
                    If Flag > 0 Then Crc = Crc Xor &HA001%
                Next
            Next
            ' Low byte first: for "123456789" the CRC is 0x4B37, returned as 37 then 4B.
            aByte(aLen) = Crc Mod 256
            aByte(aLen + 1) = (Crc \ 256) Mod 256
            Crc16 = ChrW(aByte(aLen)) & ChrW(aByte(aLen + 1))
            Exit Function

        Catch ex As Exception
            Crc16 = ChrW(0) & ChrW(0)
        End Try

    End Function

    ''' <summary>
    ''' A string shorter than alen + 2 leaves fewer than two characters to compare against, so it
    ''' always fails.
    ''' </summary>
    Function CRC16OK(ByRef aStr As String, ByRef alen As Short) As Boolean
        Dim tmpCRC16 As String
        Dim ok As Boolean
        ok = False
        tmpCRC16 = Mid(aStr, 1, alen)
        If Crc16(tmpCRC16) = Mid(aStr, alen + 1, 2) Then
            ok = True
        End If
        CRC16OK = ok
    End Function

    ''' <summary>
    ''' HILON layout: 0x40, payload length + 2, DDCNo, payload, XOR of all earlier bytes, then a
    ''' trailing 0. For example, DDCNo 1 with payload "A" gives 40 03 01 41 03 00. An overflow jumps
    ''' to errProc with aByte partly written and returns False; otherwise the result is True.
    ''' </summary>
    Public Function CommSetCommData_HILON(ByRef DDCNo As Short, ByRef SetStr As String, ByRef aByte() As Byte) As Boolean
        Dim SendLen As Short
        Dim j As Short
        Dim checkSum As Byte
        On Error GoTo errProc

        SendLen = Len(SetStr)
        ' Start, length, DDCNo, checksum and trailing 0 add five bytes to the payload, hence the
        ' upper bound SendLen + 4.
        ReDim aByte(SendLen + 4)
        checkSum = 0
        aByte(0) = 64
        checkSum = checkSum Xor aByte(0)
        ' A payload over 253 characters overflows this Byte.
        aByte(1) = SendLen + 2
        checkSum = checkSum Xor aByte(1)
        aByte(2) = DDCNo
        checkSum = checkSum Xor aByte(2)
        For j = 0 To SendLen - 1
            aByte(3 + j) = AscW(Mid(SetStr, j + 1, 1))
            checkSum = checkSum Xor aByte(3 + j)
        Next j
        ' The checksum covers every byte before it; the trailing 0 is outside it.
        aByte(SendLen + 3) = checkSum
        aByte(SendLen + 4) = 0
        CommSetCommData_HILON = True

errProc:

    End Function

    ''' <summary>
    ''' In Modbus mode a five-character payload yields eight bytes (DDCNo, payload, two CRC bytes),
    ''' and with HILON also on those eight become the payload of a 13-byte HILON frame. Without
    ''' Modbus the payload is either HILON-wrapped alone or copied as is. Runtime errors go to
    ''' ErrCls.ErrorMsgSet.
    ''' </summary>
    Public Function CommData_SetData(ByRef DDCNo As Short, ByRef SetStr As String, ByRef aByte() As Byte) As Boolean
        On Error GoTo errHandle
        If m_DDCModbusFlag Then
            Dim SendLen As Short
            Dim Tmp, crc As String
            Dim Tmp2, i As Short

            SendLen = Len(SetStr)
            ReDim aByte(SendLen + 2)
            aByte(0) = DDCNo
            For i = 0 To SendLen - 1
                aByte(1 + i) = AscW(Mid(SetStr, i + 1, 1))
            Next i
            ' The CRC is taken over DDCNo plus SetStr, the same bytes just written to aByte.
            Tmp = ChrW(DDCNo) & SetStr
            crc = Crc16(Tmp)
            aByte(SendLen + 1) = AscW(Mid(crc, 1, 1))
            aByte(SendLen + 2) = AscW(Mid(crc, 2, 1))
            If m_DDCHilonFlag Then
                Tmp = ""
                ' The finished frame is turned back into text because CommSetCommData_HILON takes
                ' its payload as a string and replaces aByte.
                For Tmp2 = 0 To SendLen + 2
                    Tmp = Tmp & ChrW(aByte(Tmp2))
                Next Tmp2
                CommSetCommData_HILON(DDCNo, Tmp, aByte)
                Exit Function
            End If
        Else
            If m_DDCHilonFlag Then
                CommSetCommData_HILON(DDCNo, SetStr, aByte)
            Else
                Dim SendLen As Short
                Dim Tmp2 As Short
                SendLen = Len(SetStr)
                ' An empty SetStr gives ReDim aByte(-1), an empty array.
                ReDim aByte(SendLen - 1)
                For Tmp2 = 0 To SendLen - 1
                    aByte(Tmp2) = AscW(Mid(SetStr, Tmp2 + 1, 1))
                Next Tmp2
            End If
        End If
        Exit Function

errHandle:
        ErrCls.ErrorMsgSet(-1, "HYCZFX20Cls.CommData_SetData(" & Format(DDCNo) & "," & SetStr & ",aByte()) : " & Err.Description)
    End Function

    ''' <summary>
    ''' Scans to the first 0x40 and reads the length byte L; the frame needs L + 2 characters, the
    ''' last being the XOR of the first L + 1. On success DataGetStr keeps only the L - 2 payload
    ''' characters and elsestr gets everything from position L + 3, starting with the trailing 0.
    ''' With 40 03 01 41 03 00, L is 3, the XOR of 40 03 01 41 is 03, the payload is "A" and elsestr
    ''' is 00. If no 0x40 is found, DataGetStr empties and AscW throws to the caller.
    ''' </summary>
    Private Function CommData_Verify_HILON(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        Dim ok As Boolean
        Dim tmpAsc As Byte
        Dim aLen As Short
        Dim i As Short
        ok = False

        Do While Len(DataGetStr) > 0 And AscW(Mid(DataGetStr, 1, 1)) <> &H40
            DataGetStr = Mid(DataGetStr, 2, Len(DataGetStr) - 1)
        Loop
        aLen = AscW(Mid(DataGetStr, 2, 1))
        If Len(DataGetStr) < aLen + 2 Then
            ' A frame not yet complete is kept whole, start byte included, for the next read.
            elsestr = DataGetStr
            CommData_Verify_HILON = ok
            Exit Function
        Else
            tmpAsc = 0
            For i = 0 To aLen
                tmpAsc = tmpAsc Xor AscW(Mid(DataGetStr, i + 1, 1))
            Next i
            If tmpAsc <> AscW(Mid(DataGetStr, aLen + 2, 1)) Then
                ' Only the start byte is dropped, so a later scan can resync on another 0x40
                ' inside the rejected bytes.
                elsestr = Mid(DataGetStr, 2)
                CommData_Verify_HILON = ok
                Exit Function
            Else
                elsestr = Mid(DataGetStr, aLen + 3)
                DataGetStr = Mid(DataGetStr, 4, aLen - 2)
                ok = True
            End If
        End If
        CommData_Verify_HILON = ok
    End Function

    ''' <summary>
    ''' True means the reply passed every check of the active modes; after a logged error the result
    ''' is False. With Modbus off, whatever the HILON step left passes unchecked.
    ''' </summary>
    Public Function CommData_VerifyData(ByRef DataGetStr As String, ByRef elsestr As String) As Boolean
        'Verify the data
        On Error GoTo errHandle
        Dim Tmp As Boolean
        Tmp = False

        If m_DDCHilonFlag Then
            If (CommData_Verify_HILON(DataGetStr, elsestr) = False) Then
                Exit Function
            End If
        End If

        Dim byteCount, Tmp2 As Short
        If m_DDCModbusFlag Then
            'Number of verify data OK;
            Do While Len(DataGetStr) > 0 And AscW(Mid(DataGetStr, 1, 1)) = 0
                DataGetStr = Mid(DataGetStr, 2, Len(DataGetStr) - 1)
            Loop
            m_DDCNoReal = AscW(Mid(DataGetStr, 1, 1))
            If m_DDCHardNo <> 255 Then
                If AscW(Mid(DataGetStr, 1, 1)) <> m_DDCHardNo Then
                    Exit Function
                End If
            End If

            ' A function byte with bit 0x80 set is a Modbus exception reply, accepted without
            ' length or CRC checks and keeping its address byte.
            If (AscW(Mid(DataGetStr, 2, 1)) And &H80) <> &H80 Then
                byteCount = AscW(Mid(DataGetStr, 3, 1))
                ' Address, function, count, count data bytes and two CRC bytes make count + 5; for
                ' 01 03 02 00 0A plus CRC, count 2 needs 7 characters and the CRC covers the first
                ' 5.
                If Len(DataGetStr) < byteCount + 5 Then
                    Exit Function
                End If
                If AscW(Mid(DataGetStr, 2, 1)) <> &H33 Then
                    If CRC16OK(DataGetStr, (byteCount + 3)) = False Then
                        Exit Function
                    Else
                        ' The address byte is removed, so DataGetStr starts at the function code.
                        DataGetStr = Mid(DataGetStr, 2)
                    End If
                Else
                    ' Function 0x33 takes its CRC span from the sixth byte plus 6; a sixth byte of
                    ' 4 puts the CRC at characters 11 and 12.
                    If CRC16OK(DataGetStr, AscW(Mid(DataGetStr, 6, 1)) + 6) = False Then
                        Exit Function
                    Else
                        DataGetStr = Mid(DataGetStr, 2)
                    End If
                End If
            Else
                byteCount = 2
            End If
            CommData_VerifyData = True
        Else
            CommData_VerifyData = True
        End If

        Exit Function

errHandle:
        ErrCls.ErrorMsgSet(-1, "HYCZFX20Cls.CommData_VerifyData(" & DataGetStr & ") : " & Err.Description)
    End Function

    ''' <summary>
    ''' Modbus function 20 (read file record) request: address, 20, byte count 7, reference type 6,
    ''' then file number, record number and record length each high byte first, then the CRC; record
    ''' number 300 splits into 1 and 44. The frame is returned and also passed with aByte to
    ''' gecls.Trans_ASCIIStr_Bytes.
    ''' </summary>
    Public Function CommData_SetData_ReadFile(ByRef DDCNo As Short, ByRef FileNo As Short, ByRef RecNo As Short, ByRef RecSize As Short, ByRef aByte() As Byte) As String
        Dim Tmp, RetData As String
        Tmp = gecls.Chr_8Bit(DDCNo) & gecls.Chr_8Bit(20) & gecls.Chr_8Bit(7) & gecls.Chr_8Bit(6)
        Tmp = Tmp & gecls.Chr_8Bit(FileNo \ 256) & gecls.Chr_8Bit(FileNo Mod 256) & gecls.Chr_8Bit(RecNo \ 256) & gecls.Chr_8Bit(RecNo Mod 256) & gecls.Chr_8Bit(RecSize \ 256) & gecls.Chr_8Bit(RecSize Mod 256)
        Tmp = Tmp & Crc16(Tmp)
        CommData_SetData_ReadFile = Tmp
        gecls.Trans_ASCIIStr_Bytes(Tmp, aByte)
    End Function

    ''' <summary>
    ''' Function 21 (write file record) uses the same header, but the byte count is 7 plus the data
    ''' length, so four data characters give 11; dataStr follows before the CRC.
    ''' </summary>
    Public Function CommData_SetData_WriteFile(ByRef DDCNo As Short, ByRef FileNo As Short, ByRef RecNo As Short, ByRef RecSize As Short, ByRef dataStr As String, ByRef aByte() As Byte) As String
        Dim Tmp, RetData As String
        Tmp = gecls.Chr_8Bit(DDCNo) & gecls.Chr_8Bit(21) & gecls.Chr_8Bit(7 + Len(dataStr)) & gecls.Chr_8Bit(6)
        Tmp = Tmp & gecls.Chr_8Bit(FileNo \ 256) & gecls.Chr_8Bit(FileNo Mod 256) & gecls.Chr_8Bit(RecNo \ 256) & gecls.Chr_8Bit(RecNo Mod 256) & gecls.Chr_8Bit(RecSize \ 256) & gecls.Chr_8Bit(RecSize Mod 256)
        Tmp = Tmp & dataStr
        Tmp = Tmp & Crc16(Tmp)
        CommData_SetData_WriteFile = Tmp
        gecls.Trans_ASCIIStr_Bytes(Tmp, aByte)
    End Function

    ''' <summary>
    ''' New runs this, so every instance starts with Modbus framing and without HILON.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        'Initialize Ddcport
        m_DDCModbusFlag = True
        m_DDCHilonFlag = False
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
