' Collects general-purpose helpers and native imports in one class: Win32 timing and sound calls,
' entry points of ibc32.dll, and managed routines that convert between text, hex digits, byte
' arrays, packed BCD, nibble-packed phone numbers and two-byte character codes. Many converters
' share a byte-string convention in which each Char carries one byte value in its low 8 bits,
' written by Chr_8Bit and read back by Asc_8Bit, so the output of one converter can feed another.
' The tick helpers read GetTickCount as a signed Int32, and the elapsed-time checks among them
' handle the step from Int32.MaxValue to negative values themselves. StrGetFirstStrInStr and
' StrGetLastStrInStr are tokenizers that other methods here reuse. The constructor uses
' StrGetLastStrInStr to fill ExePath from the executing assembly's location.
Imports System.Windows.Forms

Public Class clsgecls
#Region "声音，时间，日期"
    ''' <summary>
    ''' Flag values passed to PlaySound; PlaySoundFile combines SND_FILENAME with SND_ASYNC so the
    ''' name is read as a file path and the call returns while the sound keeps playing.
    ''' </summary>
    Public Const SND_SYNC As Int32 = &H0
    Public Const SND_ASYNC As Int32 = &H1
    Public Const SND_FILENAME As Int32 = &H20000
    Public Const SND_RESOURCE As Int32 = &H40004

    ''' <summary>
    ''' GetCurrentTime and GetTickCount bind the same kernel32 export, which counts milliseconds
    ''' since system start; declared as Int32, it turns negative after Int32.MaxValue and wraps, and
    ''' the tick helpers below compensate for that.
    ''' </summary>
    Private Declare Function GetCurrentTime Lib "kernel32" Alias "GetTickCount" () As Int32
    Private Declare Function GetTickCount Lib "kernel32" () As Int32
    ''' <summary>
    ''' PlaySound returns nonzero on success; the module handle is passed as 0 because the name
    ''' denotes a file, not a resource.
    ''' </summary>
    Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal name As String, ByVal hmod As Int32, ByVal flags As Int32) As Int32


    Private Declare Function Ibc32UseGetWeekOfDate Lib "ibc32.dll" (ByVal aYear As Int32, ByVal aMonth As Int32, ByVal aDay As Int32) As Int32

    Private Declare Function Ibc32UseGetSomeLongTime Lib "ibc32.dll" (ByVal aYear As Int32, ByVal aMonth As Int32, ByVal aDay As Int32, ByVal aHour As Int32, ByVal aMinute As Int32, ByVal aSecond As Int32) As Int32
    Private Declare Function Ibc32UseGetLongTimeTimeStr Lib "ibc32.dll" (ByVal LongTime As Int32, ByVal tdstr As String) As Int32
    Private Declare Function Ibc32UseGetLongTimeDateStr Lib "ibc32.dll" (ByVal LongTime As Int32, ByVal tdstr As String) As Int32
    Private Declare Function Ibc32UseGetCurrentClock Lib "ibc32.dll" () As Int32
    Private Declare Function Ibc32UseGetCurrentLtime Lib "ibc32.dll" () As Int32

#End Region

    Private Declare Function Ibc32CanDriver Lib "ibc32.dll" (ByVal OpenFlag As Int32) As Int32
    Private Declare Function Ibc32CanCommOpen Lib "ibc32.dll" (ByVal CardNo As Int32, ByVal CommSeg As Int32, ByVal CommRateMode As Int32, ByVal LocalNodeNumber As Int32) As Int32
    Private Declare Function Ibc32CanCommGetDataFromCAN Lib "ibc32.dll" (ByVal CardNo As Int32, ByVal PictNo As Int32, ByRef CmdText As Byte()) As Int32
    Private Declare Function Ibc32CanCommCheckRoutine Lib "ibc32.dll" (ByVal CardNo As Int32, ByVal CheckFlag As Int32) As Int32
    Private Declare Function Ibc32CanCommSetDataToCAN Lib "ibc32.dll" (ByVal CardNo As Int32, ByVal DestNode As Int32, ByRef Buff As Byte(), ByVal length As Int32) As Int32
    Private Declare Function Ibc32CanCommClose Lib "ibc32.dll" (ByVal CardNo As Int32) As Int32
    Private Declare Function Ibc32CanCommReboot Lib "ibc32.dll" (ByVal CardNo As Int32) As Int32

#Region "文件操作"
    Private Declare Function Ibc32IbwFieeetomsbin Lib "ibc32.dll" (ByRef ieee As Single(), ByRef msbin As Single()) As Int32
    Private Declare Function Ibc32IbwFmsbintoieee Lib "ibc32.dll" (ByRef msbin As Single(), ByRef ieee As Single()) As Int32
    Private Declare Function Ibc32IbwFmsbinto3byte Lib "ibc32.dll" (ByRef afl As Single(), ByRef ch3 As Byte()) As Int32
    Private Declare Function Ibc32IbwF3bytetomsbin Lib "ibc32.dll" (ByRef ch3 As Byte(), ByRef afl As Single()) As Int32
    Private Declare Function Ibc32IbwFieeeto3byte Lib "ibc32.dll" (ByRef fnum As Single(), ByRef ch3 As Byte()) As Int32
    Private Declare Function Ibc32IbwF3bytetoieee Lib "ibc32.dll" (ByRef ch3 As Byte(), ByRef fnum As Single()) As Int32
    Private Declare Function Ibc32IbwInitDataFile Lib "ibc32.dll" (ByVal DataFileName As String, ByVal DNumber As Int32, ByVal fNumber As Int32, ByVal MaxD As Int32, ByVal MaxF As Int32) As Int32
    Private Declare Function Ibc32IbwSaveTempFileToDataFile Lib "ibc32.dll" (ByVal TempFileName As String, ByVal DataFileName As String) As Int32
    Private Declare Function Ibc32IbwLoadDataFileForQST Lib "ibc32.dll" (ByVal DataFileName As String, ByVal TempFileName As String, ByVal DFFlag As Int32, ByVal PointFlag As Int32, ByVal RecFrom As Int32, ByVal RecTo As Int32) As Int32
    Private Declare Function Ibc32IbwLoadDataFileForPRN Lib "ibc32.dll" (ByVal DataFileName As String, ByVal TempFileName As String, ByVal PointFrom As Int32, ByVal PointTo As Int32, ByVal RecNo As Int32) As Int32

    Private Declare Function Ibc32IbwGetRecNoByTime Lib "ibc32.dll" (ByVal DataFileName As String, ByVal PointNo As Int32, ByVal timeFrom As Int32, ByVal timeTo As Int32, ByRef RecFrom As Int32, ByRef RecTo As Int32) As Int32
    Private Declare Function Ibc32IbwShowPITFile Lib "ibc32.dll" (ByVal hdc As Int32, ByVal TempFileName As String, ByVal aLeft As Int32, ByVal aTop As Int32, ByRef aWidth As Int16(), ByRef aHeight As Int16()) As Int32
#End Region

    Private Declare Function Ibc32UseGetImageAcute Lib "ibc32.dll" (ByVal hwnd As Int32, ByVal Left_Renamed As Int32, ByVal Top As Int32, ByVal Width As Int32, ByVal Height As Int32) As Int32
    Private Declare Function Ibc32UseGetImageColor Lib "ibc32.dll" (ByVal hwnd As Int32, ByVal ImageOrder As Int32, ByVal Left_Renamed As Int32, ByVal Top As Int32, ByVal Width As Int32, ByVal Height As Int32, ByRef ImageColor As Int32()) As Int32

#Region "VXD"
    Private Declare Function CVxdInstall Lib "ibc32.dll" () As Int32
    Private Declare Function CVxdUnInstall Lib "ibc32.dll" () As Int32
    Private Declare Function CVxdPortInput Lib "ibc32.dll" (ByVal chPort As Int32) As Int32
    Private Declare Function CVxdPortOutput Lib "ibc32.dll" (ByVal chPort As Int32, ByVal chData As Int32) As Int32
    Private Declare Function CVxdMemReadData Lib "ibc32.dll" (ByVal nSeg As Int32, ByVal nOff As Int32, ByVal nLen As Int32, ByRef nData As Byte()) As Int32
    Private Declare Function CVxdMemWriteData Lib "ibc32.dll" (ByVal nSeg As Int32, ByVal nOff As Int32, ByVal nLen As Int32, ByRef nData As Byte()) As Int32
#End Region
    Private Declare Function Ibc32UseTransformData Lib "ibc32.dll" (ByVal direct As Int32, ByVal OrgLength As Int32, ByRef sExtint As Int16(), ByRef sOrgint As Int16()) As Int32
    ''' <summary>
    ''' Converts between a Single in afl(0) and integer values in aint, with direct selecting the
    ''' direction; DataSingleTo4Byte calls it with code 18 and Data4ByteToSingle with code 33, each
    ''' using four entries of aint.
    ''' </summary>
    Private Declare Function Ibc32UseTransformFloatInt Lib "ibc32.dll" (ByVal direct As Int32, ByRef afl As Single(), ByRef aint As Int32()) As Int32

#Region "DIB"
    Private Declare Function Ibc32DibOpenDib Lib "ibc32.dll" (ByVal FileName As String) As Int32
    Private Declare Function Ibc32DibWriteDib Lib "ibc32.dll" (ByVal FileName As String, ByVal hDIB As Int32) As Int32
    Private Declare Function Ibc32DibConvertFromBitmap Lib "ibc32.dll" (ByVal hBmp As Int32, ByVal aStyle As Int32, ByVal abits As Int32, ByVal apal As Byte()) As Int32
    Private Declare Function Ibc32DibConvertToBitmap Lib "ibc32.dll" (ByVal hDIB As Int32, ByVal apal As Byte()) As Int32
    Private Declare Function Ibc32DibDibBlt Lib "ibc32.dll" (ByVal hdc As Int32, ByVal x0 As Int32, ByVal y0 As Int32, ByVal aWidth As Int32, ByVal aHeight As Int32, ByVal aDib As Int32, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal ROP As Int32) As Int32
    Private Declare Function Ibc32DibStretchDibBlt Lib "ibc32.dll" (ByVal hdc As Int32, ByVal x0 As Int32, ByVal y0 As Int32, ByVal aWidth As Int32, ByVal aHeight As Int32, ByVal aDib As Int32, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal aWidth1 As Int32, ByVal aHeight1 As Int32, ByVal ROP As Int32) As Int32
    Private Declare Function Ibc32DibDrawBitmap Lib "ibc32.dll" (ByVal hdc As Int32, ByVal aX As Int32, ByVal aY As Int32, ByVal abmp As Int32, ByVal arop As Int32) As Int32
    Private Declare Function Ibc32DibChangeInto24Bits Lib "ibc32.dll" (ByRef hDIB As Int32()) As Int32
    Private Declare Function Ibc32DibPaintDib Lib "ibc32.dll" (ByVal hDIB As Int32) As Int32
    Private Declare Function Ibc32DibCopyDib Lib "ibc32.dll" (ByVal hSrcDIB As Int32) As Int32
    Private Declare Function Ibc32DibCopyDibNew Lib "ibc32.dll" (ByRef hDestDIB As Int32(), ByVal hSrcDIB As Int32) As Int32
    Private Declare Function Ibc32DibCreateEmptyDib Lib "ibc32.dll" (ByVal aWidth As Int32, ByVal aHeight As Int32, ByVal aCol As Int32) As Int32
    Private Declare Function Ibc32ImgGetRGB Lib "ibc32.dll" (ByVal hDIB As Int32, ByRef hUndoDIB As Int32, ByVal ChangeMethod As Int32, ByVal lParam1 As Int32, ByVal lParam2 As Int32) As Int32
    Private Declare Function Ibc32ImgGetParam Lib "ibc32.dll" (ByVal hDIB As Int32, ByVal ChangeMethod As Int32, ByRef lParam1 As Int32, ByRef lParam2 As Int32) As Int32
    Private Declare Function Ibc32ImgGetCIPS Lib "ibc32.dll" (ByVal hDIB As Int32, ByRef hUndoDIB As Int32, ByVal ChangeMethod As Int32, ByVal lParam1 As Int32, ByVal lParam2 As Int32) As Int32
#End Region


    Private Declare Function Ibc32WbcGetImageColor Lib "ibc32.dll" (ByVal hObject As Int32, ByVal ImageOrder As Int32, ByVal aLeft As Int32, ByVal aTop As Int32, ByVal aWidth As Int32, ByVal aHeight As Int32, ByRef ImageColor As Int32) As Int32
    Private Declare Function Ibc32WbcGetImageAcute Lib "ibc32.dll" (ByVal hObject As Integer, ByVal aLeft As Integer, ByVal aTop As Integer, ByVal aWidth As Integer, ByVal aHeight As Integer) As Integer
    Private Declare Function Ibc32TdpRGBHSI Lib "ibc32.dll" (ByVal RHDirect As Int32, ByRef R As Single, ByRef g As Single, ByRef b As Single, ByRef h As Single, ByRef S As Single, ByRef i As Single) As Int32

    ''' <summary>
    ''' Maps orgData linearly from the range aMin..aMax onto aRltMin..aRltMax without clamping, so
    ''' values outside the source range extrapolate. Example: 5 in 0..10 mapped onto 100..200 gives
    ''' 0.5 * 100 + 100 = 150. The arithmetic is Single, so aMax equal to aMin yields an infinite or
    ''' NaN result instead of an exception.
    ''' </summary>
    Public Function MathTranslateData(ByRef orgData As Single, ByRef aMin As Single, ByRef aMax As Single, ByRef aRltMin As Single, ByRef aRltMax As Single) As Single
        MathTranslateData = ((orgData - aMin) / (aMax - aMin)) * (aRltMax - aRltMin) + aRltMin
    End Function
    Public Function MathChangeSingleToStr(ByRef aVal As Single, ByRef alen As Int16) As String
        Dim i As Int16
        ' Builds a format mask of a point followed by alen zeros, e.g. alen 3 gives ".000", so
        ' Format rounds aVal to alen decimals; the formatted text is then cut to at most alen
        ' characters, integer digits and point included.
        MathChangeSingleToStr = "."
        For i = 0 To alen - 1
            MathChangeSingleToStr = MathChangeSingleToStr & "0"
        Next
        MathChangeSingleToStr = Format(aVal, MathChangeSingleToStr)
        If Len(MathChangeSingleToStr) > alen Then
            MathChangeSingleToStr = Left(MathChangeSingleToStr, alen)
        End If
    End Function

#Region "通讯常用方法"
    '*******************************************
    '* 函数名:IntAddResultVerify(ByRef aStr As String) As Byte
    '* 功能:
    '*        将ASCII串aStr进行求和并将最低两位作为校验和返回，如果长度大于一字节，则取和模256。（和校验码）
    '* 说明:
    '*     主要用于通讯报文校验运算，发送时将此最低两位十六进制和校验码
    '*     转换为ASCII，接收时以同样的计算方法进行和校验码的比较。
    '*******************************************
    Public Function IntAddResultVerify(ByRef aStr As String) As Byte
        Dim i As Int16
        IntAddResultVerify = 0
        ' The running sum is reduced modulo 256 on every step so it always fits the Byte result.
        ' Example: "AB" gives 65 + 66 = 131; an empty string skips the loop and returns 0.
        For i = 0 To Len(aStr) - 1
            IntAddResultVerify = (IntAddResultVerify + Asc(Mid(aStr, i + 1, 1))) Mod 256
        Next
    End Function
    ''' <summary>
    ''' XORs the character codes of aStr into one byte, an alternative checksum to
    ''' IntAddResultVerify. Example: "AB" gives 65 Xor 66 = 3; an empty string gives 0.
    ''' </summary>
    Public Function IntXOR(ByRef aStr As String) As Byte
        Dim i As Int16
        IntXOR = 0
        For i = 0 To Len(aStr) - 1
            IntXOR = IntXOR Xor Asc(Mid(aStr, i + 1, 1))
        Next
    End Function

#End Region
    '*******************************************
    '* 函数名:GeGetCurrentTime() As Int32
    '* 功能:
    '*      获取CPU自启动以来计时周期数。
    '* 说明:
    '*      内部通过调用动态库函数获取。
    '*******************************************
    Public Function GeGetCurrentTime() As Int32
        ' The value comes from GetTickCount through the GetCurrentTime alias, so it is
        ' milliseconds since system start and shares that counter's Int32 wraparound.
        GeGetCurrentTime = GetCurrentTime()
    End Function

#Region "进制转换"
    '*******************************************
    '* 函数名:IntHexHuaWei(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String
    '* 功能:
    '*      将十进制整型转换为华为神州数码可编程继电器协议使用的字符串。
    '*      高位为大于10部分的ASCII字符，低位为小于十部分的ASCII字符。
    '*          0->0x30 0x30,16->0x31 0x30,17->0x31 0x31
    '*******************************************
    Public Function IntHexHuaWei(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String
        ' The high digit is bits 4-7 of the low byte plus 48 and the low digit is bits 0-3 plus
        ' 48, so nibbles 10 to 15 become the characters after '9' rather than A-F. Example: 171
        ' (&HAB) gives ':' then ';'.
        IntHexHuaWei = Chr((ida Mod 256) \ 16 + 48) & Chr(48 + ida Mod 16)
    End Function

    Public Function RTUHexHuaWei(ByRef ida As Int16, Optional ByRef alen As Int16 = 1) As String
        ' Encodes only the low nibble of ida as one character, 48 plus the nibble, so 12 becomes
        ' '<'; all higher bits are dropped.
        RTUHexHuaWei = Chr(48 + ida Mod 16)
    End Function

    '*******************************************
    '* 函数名:HexIntHuaWei(ByRef aStr As String) As Int16
    '* 功能:
    '*      将华为神州数码可编程继电器扫描线格式的两字符ASCII字符串转换
    '*      为不大于0xff的10进制整数
    '*          0x30 0x30  -> 0, 0x31 0x30 -> 0x10
    '* 说明:
    '*      此为 IntHexHuaWei(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String 的
    '*      与其相反的过程。
    '*******************************************
    Public Function HexIntHuaWei(ByRef aStr As String) As Int16
        ' Reverses the two-character encoding: each character minus 48 is a nibble, the first one
        ' high, so ':' ';' gives 10 * 16 + 11 = 171. aStr needs at least two characters, since Asc
        ' of the empty string that Mid returns past the end raises an error.
        HexIntHuaWei = (Asc(Mid(aStr, 1, 1)) - 48) * 16 + (Asc(Mid(aStr, 2, 1)) - 48)
    End Function

    '*******************************************
    '* 函数名:HexIntWeiHua(ByRef aStr As String) As Int16
    '* 功能:
    '*      将华为神州数码可编程继电器轮巡格式的1字符ASCII字符串转换
    '*      为不大于0xf的10进制整数
    '*          0x30  -> 0,  0x31  -> 0x01
    '* 说明:
    '*      与函数 HexIntHuaWei 类似
    '*******************************************
    Public Function HexIntWeiHua(ByRef aStr As String) As Int16
        ' Only the first character is read; characters after '9' give values above 9, for example
        ' '<' gives 12.
        HexIntWeiHua = (Asc(Mid(aStr, 1, 1)) - 48)
    End Function

    ' *******************************************
    '* 函数名:IntHexYD(ByRef ida As Int16, Optional ByRef alen As Int16 = 1) As String
    '* 功能:
    '*      对ASCII生命线翻译器协议，将十进制整型转换为ASCII字符串。
    '*          0->0x30 ,16->0x30,17->0x31
    '*******************************************
    Public Function IntHexYD(ByRef ida As Int16, Optional ByRef alen As Int16 = 1) As String
        ' Values 10 to 15 map to ':' through '?' because the nibble is added to 48 directly.
        IntHexYD = Chr(ida Mod 16 + 48)
    End Function
    '*******************************************
    '* 函数名:IntHex(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String
    '* 功能:
    '*      将十进制整型转换为Hex表示的ASCII字符串。
    '*******************************************
    Public Function IntHex(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String
        ' Hex produces uppercase digits, which are then left-padded with zeros up to alen; longer
        ' results are kept whole. Examples with alen 2: 5 gives "05", 255 gives "FF", 4096 gives
        ' "1000", and a negative Int16 such as -1 gives its four-digit two's-complement form
        ' "FFFF".
        Dim i As Int16, digits As String
        digits = Hex(ida)
        IntHex = ""
        If Len(digits) < alen Then
            For i = 0 To alen - Len(digits) - 1
                IntHex = IntHex & "0"
            Next
        End If
        digits = IntHex + digits
        IntHex = digits
    End Function
    '*******************************************
    '* 函数名:IntStr(ByRef ida As Int16,Optional ByRef alen As Int16 = 2) As String
    '* 功能:
    '*      将整型转换为ASCII字符串。
    '*******************************************
    Public Function IntStr(ByRef ida As Int16, Optional ByRef alen As Int16 = 2) As String
        ' Same padding as IntHex but with decimal digits from Format: 7 gives "07" and 123 stays
        ' "123".
        Dim i As Int16, digits As String
        digits = Format(ida, "")
        IntStr = ""
        If Len(digits) < alen Then
            For i = 0 To alen - Len(digits) - 1
                IntStr = IntStr & "0"
            Next
        End If
        digits = IntStr + digits
        IntStr = digits
    End Function
#End Region

#Region "数据转换"
    '*******************************************
    '* 函数名:DelayMs(ByVal m As Int32)
    '* 功能:
    '*      延时m毫秒。
    '*******************************************
    Public Sub DelayMs(ByVal m As Int32)
        ' Busy-waits on the tick counter while pumping the message queue with DoEvents, so the UI
        ' stays responsive but other event handlers, including ones that call back into this code,
        ' can run during the delay. The body runs at least once, so m of zero or less returns
        ' after one DoEvents pass. The exit test uses the Int32 overload of TickTimeIsArrived,
        ' which handles the counter's wraparound.
        Dim d As Int32
        d = GetCurrentTime()
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until TickTimeIsArrived(d, m)
    End Sub

    ''' <summary>
    ''' Decodes each pair of hex digits into one character with that code: "4142" gives "AB". A
    ''' trailing odd digit is ignored, and a pair that is not hex makes CInt throw.
    ''' </summary>
    Public Function GetbStrFromHexStr(ByRef bStr As String) As String
        Dim i As Int16
        GetbStrFromHexStr = ""
        For i = 0 To Len(bStr) \ 2 - 1
            GetbStrFromHexStr = GetbStrFromHexStr & ChrW(CInt("&H" & Mid(bStr, i * 2 + 1, 2)))
        Next
    End Function
    ''''''警告!!! 此函数有重要的修改,没有测试,2005-11-23
    Public Function GetbStrFromaStr(ByRef bStr As String, Optional ByRef blen As Int16 = 0) As String
        Dim ia As Int32, i As Int16
        Dim ta As String
        Dim tb As String
        If blen = 0 Then
            blen = Len(bStr)
        End If
        tb = ""
        For i = 0 To Len(bStr) - 1
            ia = Asc(Mid(bStr, i + 1, 1))
            If (ia < 0) Then
                ia = 65536 + ia
                tb = tb & ChrW(ia \ 256) & ChrW(ia Mod 256)
            Else
                tb = tb & ChrW(ia)
            End If
        Next
        ta = tb
        If Len(ta) > blen Then
            ta = Mid(ta, 1, blen)
        Else
            For i = 0 To blen - Len(ta) - 1
                ta = ta & " "
            Next

        End If
        GetbStrFromaStr = ta
    End Function

    ''' <summary>
    ''' Decodes hex pairs into text through the ANSI code page: a byte below 128 becomes one
    ''' character, and a byte of 128 or more is held as a lead byte until a second such byte
    ''' arrives, when Chr turns lead * 256 + trail into one double-byte character. A held lead byte
    ''' followed by a byte below 128 is discarded. Example: "41" gives "A", and the bytes &amp;HC1
    ''' &amp;HC2 give Chr(&amp;HC1C2).
    ''' </summary>
    Public Function GetStrFromHexStr(ByRef bStr As String) As String
        Dim aint, abytelast As Int32
        Dim i As Int16
        Dim a As String
        a = ""
        For i = 0 To Len(bStr) \ 2 - 1
            aint = Val("&H" + Mid(bStr, i * 2 + 1, 2))
            If aint >= 128 Then
                If abytelast >= 128 Then
                    a = a + Chr(abytelast * 256 + aint)
                    abytelast = 0
                Else
                    abytelast = aint
                End If
            Else
                a = a + Chr(aint)
                abytelast = 0
            End If
        Next
        GetStrFromHexStr = a
    End Function

    ''' <summary>
    ''' Reduces text to 7-bit ASCII: any character code of 128 or more becomes '?' (63), so "Aé"
    ''' gives "A?".
    ''' </summary>
    Public Function GetStrFrombStr(ByRef aStr As String) As String
        Dim i As Int16
        Dim aint As Int32
        Dim a As String
        Dim aStrLen As Int16
        aStrLen = Len(aStr)
        a = ""
        For i = 0 To aStrLen - 1
            aint = AscW(Mid(aStr, i + 1, 1))
            If aint >= 128 Then
                aint = 63
            End If
            a = a + Chr(aint)
        Next
        GetStrFrombStr = a
    End Function

    ''警告!!!! 这个程序和' GetHexStrFrombStr' 相同,只不过每隔SepLen个字符添加一个分隔字符. 更可能成为错误的原因!!! 2006-10-14
    Public Function GetHexStrFrombStr_Sep(ByRef aStr As String, ByRef SepLen As Int16, ByRef SepStr As String) As String
        Dim i, StrLen As Int16
        Dim a As String
        StrLen = Len(aStr)
        a = ""
        For i = 0 To StrLen - 1
            a = a & IntHex(AscW(Mid(aStr, i + 1, 1)))
            If ((i + 1) * 2) Mod SepLen = 0 Then
                a = a & SepStr
            End If
        Next
        GetHexStrFrombStr_Sep = a
    End Function

    ' 把一般字符串转换成16进制
    Public Function GetHexStrFrombStr(ByRef aStr As String) As String
        Dim i, StrLen As Int16
        Dim a As String
        StrLen = Len(aStr)
        a = ""
        For i = 0 To StrLen - 1
            a = a & IntHex(AscW(Mid(aStr, i + 1, 1)))
        Next
        GetHexStrFrombStr = a
    End Function

    ''' <summary>
    ''' Hex-dumps alen bytes of aByte starting at index aStart, two digits each: {&amp;H0A,
    ''' &amp;HFF} from 0 with alen 2 gives "0AFF". aStart + alen must stay within the array or
    ''' indexing throws.
    ''' </summary>
    Public Function GetHexStrFrombByte(ByRef aByte As Byte(), ByRef aStart As Int16, ByRef alen As Int16) As String
        Dim i As Int16
        GetHexStrFrombByte = ""
        For i = 0 To alen - 1
            GetHexStrFrombByte = GetHexStrFrombByte & IntHex(CShort(aByte(aStart + i)))
        Next
    End Function

    ''' <summary>
    ''' Characters below 128 are copied as they are; any other character is looked up as its ANSI
    ''' code page value with Asc, made unsigned, and emitted as two characters, low byte first.
    ''' Example: a character whose code is &amp;HC1C2 becomes ChrW(&amp;HC2) followed by
    ''' ChrW(&amp;HC1). This byte order is the reverse of GetbStrFromaStr and matches what
    ''' StrGetCHStrFrombStr reads.
    ''' </summary>
    Public Function StrGetbStrFromCHStr(ByRef chStr As String) As String
        Dim i, aint As Int32
        Dim bStr As String
        bStr = ""
        For i = 0 To Len(chStr) - 1
            aint = AscW(Mid(chStr, i + 1, 1))
            If aint < 128 Then
                bStr = bStr + ChrW(aint)
            Else
                aint = Asc(Mid(chStr, i + 1, 1))
                If aint < 0 Then
                    aint = aint + 65536
                End If
                bStr = bStr + ChrW(aint Mod 256) & ChrW(aint \ 256 Mod 256)
            End If
        Next
        StrGetbStrFromCHStr = bStr
    End Function

    ''' <summary>
    ''' Rebuilds text from a byte string written low byte first: a value below 128 is copied,
    ''' otherwise it is combined with the next character as low + next * 256, passed to Chr, and the
    ''' loop index skips the consumed character. Each character must be at most 255, since aint is a
    ''' Byte. A value of 128 or more must not be the last character, since AscW of the empty string
    ''' Mid then returns raises an error.
    ''' </summary>
    Public Function StrGetCHStrFrombStr(ByRef bStr As String) As String
        Dim i As Int16
        Dim aint As Byte
        StrGetCHStrFrombStr = ""
        For i = 0 To Len(bStr) - 1
            aint = AscW(Mid(bStr, i + 1, 1))
            If aint >= 0 And aint < 128 Then
                StrGetCHStrFrombStr = StrGetCHStrFrombStr & Chr(aint)
            Else
                StrGetCHStrFrombStr = StrGetCHStrFrombStr & Chr(aint + AscW(Mid(bStr, i + 2, 1)) * 256)
                i = i + 1
            End If
        Next
    End Function

    ''' <summary>
    ''' Hands the value to the native converter in rTmp(0) and reads four integers back, each
    ''' narrowed to one byte with CByte and emitted as one character; the native return code is not
    ''' checked. CByte throws if the converter leaves a value outside 0 to 255.
    ''' </summary>
    Public Function DataSingleTo4Byte(ByRef aSingle As Single) As String
        Dim rTmp(1) As Single
        Dim aTmp(4) As Int32
        Dim i As Int16
        rTmp(0) = aSingle
        i = Ibc32UseTransformFloatInt(18, rTmp, aTmp)
        DataSingleTo4Byte = ChrW(CByte(aTmp(0))) & ChrW(CByte(aTmp(1))) & ChrW(CByte(aTmp(2))) & ChrW(CByte(aTmp(3)))
    End Function
    ''' <summary>
    ''' Reverse of DataSingleTo4Byte: the first four character codes are copied into aTmp and
    ''' converted back to a Single. A string shorter than four characters is first replaced by four
    ''' zero characters, and since aStr is ByRef, the caller's string is replaced too; the
    ''' conversion then runs on four zero bytes.
    ''' </summary>
    Public Function Data4ByteToSingle(ByRef aStr As String) As Single
        Dim rTmp(1) As Single
        Dim aTmp(4) As Int32
        Dim i As Int16
        If Len(aStr) < 4 Then
            aStr = geCls.Chr_8Bit(0) & geCls.Chr_8Bit(0) & geCls.Chr_8Bit(0) & geCls.Chr_8Bit(0)
        End If
        For i = 0 To 3
            aTmp(i) = AscW(Mid(aStr, i + 1, 1))
        Next
        i = Ibc32UseTransformFloatInt(33, rTmp, aTmp)
        Data4ByteToSingle = rTmp(0)
    End Function

#End Region

#Region "UseGetTime"
    '*******************************************
    '* 函数名: TickTimeGetLong(ByRef firstTick As Int32) As Int32
    '* 功能:
    '*      返回GetTickCount和firstTick之差值,当溢出时，处理成正值
    '*******************************************
    Public Function TickTimeGetLong(ByRef firstTick As Int32) As Int32
        ' Returns milliseconds elapsed since firstTick, a start value taken earlier from
        ' GetTickCount, for example through TickTimeGet.
        On Error GoTo Err_Handler

        Dim ph As Int32
        ph = GetTickCount()
        If ph < firstTick Then
            ' A current count below firstTick is taken as one step over the Int32 boundary: the
            ' distance from firstTick up to Int32.MaxValue, plus one step to Int32.MinValue, plus
            ' the distance from there up to ph. Example: firstTick 2147483000 and ph -2147483000
            ' give 647 + 647 + 2 = 1296.
            TickTimeGetLong = Int32.MaxValue + ph + (Int32.MaxValue - firstTick) + 2
        Else
            TickTimeGetLong = ph - firstTick
        End If

        Exit Function
Err_Handler:
        ' Any runtime error is reported through ErrCls.ErrorMsgSet with code -1, and the function
        ' then returns 0.
        ErrCls.ErrorMsgSet(-1, "DasDbCls.TickTimeGetLong(" & Format(firstTick, "") & " : " & Err.Description)
    End Function
#End Region

#Region "测试程序使用"
    '从空格分隔的16进制字符串得到原始字符串,奇偶顺序无关
    Public Sub GetbStrFromHexStr_Space(ByVal aStr As String, ByRef rltStr As String)
        Dim bStr As String
        Dim ishex As Int16
        bStr = ""
        ishex = 0
        rltStr = ""
        Do Until aStr = ""
            ishex = ishex + 1
            aStr = geCls.StrGetFirstStrInStr(aStr, bStr, " ")
            If bStr <> "" Then
                rltStr = rltStr & ChrW(Val("&H" & bStr))
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Splits each character's ANSI code, masked to 16 bits, into two characters, high byte first,
    ''' so a single-byte character gets a zero high byte: "A" gives ChrW(0) &amp; ChrW(&amp;H41).
    ''' The "000" prefix with Right pads the hex text to four digits before it is split.
    ''' </summary>
    Public Function CmdHzk_HZTrans(ByRef aStr As String) As String
        Dim tStr As String
        Dim i As Int16
        CmdHzk_HZTrans = ""
        For i = 0 To Len(aStr) - 1
            tStr = Right("000" & Hex(Asc(Mid(aStr, i + 1, 1)) And &HFFFF), 4)
            CmdHzk_HZTrans = CmdHzk_HZTrans + ChrW(Val("&H" + Left(tStr, 2))) + ChrW(Val("&H" + Right(tStr, 2)))
        Next
    End Function
    ''' <summary>
    ''' Rebuilds the string one UTF-16 code unit at a time with AscW and ChrW, which leaves every
    ''' character unchanged.
    ''' </summary>
    Public Function CmdHzk_CharTrans(ByRef aStr As String) As String
        Dim i As Int16
        CmdHzk_CharTrans = ""
        For i = 0 To Len(aStr) - 1
            CmdHzk_CharTrans = CmdHzk_CharTrans + ChrW(AscW(Mid(aStr, i + 1, 1)))
        Next
    End Function
#End Region


#Region "Panel 有关操作"

#Region "Panel背景的LCD style的绘制,图形,文字"
    ''' <summary>
    ''' Packs the three 8-bit fields of aColor (bits 16-23, 8-15 and 0-7 as b1, b2, b3) into a
    ''' reduced byte string. DataLong 2 gives two bytes: ib1 takes bits 6-7 and ib2 takes bits 4-5
    ''' of every field, with b3 in bits 4-5, b2 in bits 2-3 and b1 in bits 0-1. DataLong 1 gives one
    ''' byte laid out 3-3-2: the top three bits of b3, then of b2, then the top two of b1. Any other
    ''' DataLong returns "". Example: &amp;HFF gives 224 with DataLong 1, and 48 and 48 with
    ''' DataLong 2.
    ''' </summary>
    Public Function MakebStrByAColor(ByRef aColor As Int32, ByRef DataLong As Int16) As String
        Dim ib1, ib2 As Byte
        Dim bStr As String
        bStr = ""
        Dim b1, b2 As Byte
        b1 = aColor \ 65536 And 255
        b2 = aColor \ 256 And 255
        Dim b3 As Byte
        b3 = aColor And 255
        If DataLong = 2 Then
            ib1 = 0 : ib2 = 0
            ' The divisions are floating point but exact, since each mask keeps only bits above
            ' the shift, so the Byte assignments never round.
            ib1 = ib1 + (b3 And 192) / 4
            ib2 = ib2 + (b3 And 48)
            ib1 = ib1 + (b2 And 192) / 16
            ib2 = ib2 + (b2 And 48) / 4
            ib1 = ib1 + (b1 And 192) / 64
            ib2 = ib2 + (b1 And 48) / 16
            bStr = bStr & ChrW(ib1) & ChrW(ib2)
        ElseIf DataLong = 1 Then
            ib1 = 0
            ib1 = ib1 + (b3 And 224)
            ib1 = ib1 + (b2 And 224) / 8
            ib1 = ib1 + (b1 And 192) / 64
            bStr = bStr & ChrW(ib1)
        End If
        MakebStrByAColor = bStr
    End Function
#End Region

#End Region

    '*******************************************
    '* 函数名:GetByteFromaStr(ByRef aStr As String, ByRef aByte() As Byte) As Int16
    '* 功能:
    '*      将ASCII字符串转换为字节数组，0～127作为ASCII，128～65535作为两个字节。
    '*******************************************
    Public Function GetByteFromaStr(ByRef aStr As String, ByRef aByte() As Byte) As Int16
        Dim i, ia, alen As Int16
        alen = 0
        Dim a As String = ""
        For i = 0 To Len(aStr) - 1
            ia = Asc(Mid(aStr, i + 1, 1))
            If ia > 0 Then
                alen = alen + 1
                ReDim Preserve aByte(alen - 1)
                aByte(alen - 1) = ia
            Else
                alen = alen + 2
                ReDim Preserve aByte(alen - 1)
                aByte(alen - 2) = Val("&H" + Left(Hex(ia), 2))
                aByte(alen - 1) = Val("&H" + Mid(Hex(ia), 3))
            End If
        Next
        GetByteFromaStr = alen
    End Function

    ''' <summary>
    ''' Same byte splitting as GetByteFromaStr, but each byte is returned as one character of a byte
    ''' string instead of an array element.
    ''' </summary>
    Public Function GetByteFromaStr_bStr(ByRef aStr As String) As String
        Dim i As Int16
        Dim ia As Int16
        Dim a As String
        a = ""
        For i = 0 To Len(aStr) - 1
            ia = Asc(Mid(aStr, i + 1, 1))
            If ia > 0 Then
                a = a & ChrW(ia)
            Else
                a = a & ChrW(Val("&H" + Left(Hex(ia), 2)))
                a = a & ChrW(Val("&H" + Mid(Hex(ia), 3)))

            End If
        Next
        GetByteFromaStr_bStr = a
    End Function


    '将混合字节串转换为ASCII
    Public Function GetByteFrombStr_aStr(ByRef aStr As String) As String
        Dim ia As Int32
        Dim i As Int16
        Dim a As String
        a = ""
        For i = 0 To Len(aStr) - 1
            ia = AscW(Mid(aStr, i + 1, 1))
            If ia < 128 Then
                a = a & Chr(ia)
            Else
                ia = ia * 256 + AscW(Mid(aStr, i + 2, 1))
                a = a & Chr(ia - 65536)
                i = i + 1
            End If
        Next
        GetByteFrombStr_aStr = a
    End Function

    '*******************************************
    '* 函数名: IbcGetLineFromCFGFile(ByRef FileNum As Int16) As String
    '* 功能:
    '*      获取非*开始的行全部内容。Trimed.以,分隔的行为逗号变为英文逗号
    '*******************************************
    Public Function IbcGetLineFromCFGFile(ByRef FileNum As Int16) As String
        On Error GoTo Err_Handler
ReadLineMark:

        IbcGetLineFromCFGFile = LineInput(FileNum)
        IbcGetLineFromCFGFile = Trim(IbcGetLineFromCFGFile)
        If Left(IbcGetLineFromCFGFile, 1) = "*" Or Left(IbcGetLineFromCFGFile, 1) = ";" Or Left(IbcGetLineFromCFGFile, 1) = "'" Then
            GoTo ReadLineMark
        End If
        IbcGetLineFromCFGFile = StrChangeStrCharToChar(IbcGetLineFromCFGFile, "，", ",")
        IbcGetLineFromCFGFile = Trim(IbcGetLineFromCFGFile)
        Exit Function
Err_Handler:
        IbcGetLineFromCFGFile = ""
    End Function

    ''' <summary>
    ''' ToOADate expresses each date in days, and 1 / 24 / 60 is one minute in days, so dates less
    ''' than a minute apart count as equal in either order. Example: 10:00:00 and 10:00:59 are
    ''' equal, while 10:00:00 and 10:02:00 are not.
    ''' </summary>
    Public Function IsDateEqual(ByRef date1 As Date, ByRef date2 As Date) As Boolean
        IsDateEqual = False
        If Math.Abs(date1.ToOADate - date2.ToOADate) < (1 / 24 / 60) Then
            IsDateEqual = True
        End If
    End Function
    ''' <summary>
    ''' File.Exists returns False rather than throwing for an empty or invalid path and when the
    ''' caller lacks permission, so False does not prove the file is absent.
    ''' </summary>
    Public Function FileNameFileExists(ByRef FileName As String) As Boolean
        FileNameFileExists = System.IO.File.Exists(FileName)
    End Function

#Region "Common"
    ''' <summary>
    ''' Keeps only the low 8 bits of the first character's UTF-16 code, so ChrW(&amp;H1234) gives
    ''' &amp;H34. An empty string exits early and returns 0. Chr_8Bit is the matching writer.
    ''' </summary>
    Public Function Asc_8Bit(ByVal sChar As String) As Byte
        If sChar = "" Then Exit Function
        Return AscW(sChar) Mod 256
    End Function

    ''' <summary>
    ''' Writes one byte value as a character; values above 255 wrap, so 300 gives ChrW(44), a comma.
    ''' </summary>
    Public Function Chr_8Bit(ByVal iByte As Int32) As String
        Return ChrW(iByte Mod 256)
    End Function


    ''' <summary>
    ''' IsDate and the implicit String to Date conversion both follow the current culture's date
    ''' formats; text they reject yields DEFAULT_DATETIME instead of an exception.
    ''' </summary>
    Public Function CStrToDate(ByVal dateText As String) As DateTime
        If IsDate(dateText) Then
            CStrToDate = dateText
        Else
            CStrToDate = DEFAULT_DATETIME
        End If
    End Function
    ''' <summary>
    ''' Starts playback and returns at once because of SND_ASYNC; a failed PlaySound call is not
    ''' reported.
    ''' </summary>
    Public Sub PlaySoundFile(ByVal filename As String)
        Call PlaySound(filename, 0, SND_FILENAME Or SND_ASYNC)
    End Sub

    ''' <summary>
    ''' Folder of the executing assembly with a trailing backslash, set by the constructor; the
    ''' ExePath setter lets callers replace it.
    ''' </summary>
    Private m_Path As String 'ExePath
    Public Property ExePath() As String
        Get
            Return m_Path
        End Get
        Set(ByVal Value As String)
            m_Path = Value
        End Set
    End Property

#End Region

#Region "Common_Convert"
    ''' <summary>
    ''' Same zero padding as IntHex but for an Int32, so a negative input shows as eight hex digits;
    ''' alen defaults to two.
    ''' </summary>
    Public Function Trans_Byte_HexStr(ByVal iByte As Int32, Optional ByVal alen As Int32 = 2) As String
        Dim i As Int32
        Dim digits As String
        digits = Hex(iByte)
        Trans_Byte_HexStr = ""
        If Len(digits) < alen Then
            For i = 0 To alen - Len(digits) - 1
                Trans_Byte_HexStr = Trans_Byte_HexStr & "0"
            Next
        End If
        digits = Trans_Byte_HexStr + digits
        Trans_Byte_HexStr = digits
    End Function

    ''' <summary>
    ''' Splits iLong into iNum bytes, least significant first, reallocating aByte to exactly iNum
    ''' elements. Example: 258 with iNum 2 gives {2, 1}. Higher bytes beyond iNum are lost, and iNum
    ''' 0 leaves an empty array. Returns True whenever it completes.
    ''' </summary>
    Public Function Trans_Long_Bytes(ByVal iLong As Long, ByVal iNum As Int32, ByRef aByte() As Byte) As Boolean
        Dim i As Int32
        ReDim aByte(iNum - 1)
        For i = 0 To iNum - 1
            aByte(i) = iLong \ (256 ^ i) Mod 256
        Next
        Trans_Long_Bytes = True
    End Function
    ''' <summary>
    ''' Reassembles a little-endian byte array into a Long, the reverse of Trans_Long_Bytes: {2, 1}
    ''' gives 2 + 1 * 256 = 258.
    ''' </summary>
    Public Function Trans_Bytes_Long(ByVal aByte() As Byte) As Long
        Dim i As Int32
        For i = 0 To UBound(aByte)
            Trans_Bytes_Long = Trans_Bytes_Long + CLng(aByte(i) * (256 ^ i))
        Next
    End Function

    ''' <summary>
    ''' Stores one byte per character, the low 8 bits of its code via Asc_8Bit. aByte is reallocated
    ''' to the string length, so an empty string gives a zero-length array.
    ''' </summary>
    Public Function Trans_ASCIIStr_Bytes(ByVal aStr As String, ByRef aByte() As Byte) As Boolean
        Dim i As Int32
        ReDim aByte(Len(aStr) - 1)
        For i = 0 To Len(aStr) - 1
            aByte(i) = Asc_8Bit(Mid(aStr, i + 1, 1))
        Next
        Trans_ASCIIStr_Bytes = True
    End Function

    ''' <summary>
    ''' Reverse of Trans_ASCIIStr_Bytes: each byte becomes one character through Chr_8Bit.
    ''' </summary>
    Public Function Trans_Bytes_ASCIIStr(ByVal aByte() As Byte) As String
        Dim i As Int32
        Trans_Bytes_ASCIIStr = ""
        For i = 0 To UBound(aByte)
            Trans_Bytes_ASCIIStr = Trans_Bytes_ASCIIStr & Chr_8Bit(aByte(i))
        Next
    End Function

    ''' <summary>
    ''' Emits two uppercase hex digits per character from its low 8 bits, each followed by a space
    ''' when blnAddSpace is True, the last one included: "AB" gives "4142", or "41 42 " with spaces.
    ''' Any exception makes the result "".
    ''' </summary>
    Public Function Trans_ASCIIStr_HexStr(ByVal sAscii As String, Optional ByVal blnAddSpace As Boolean = False) As String
        Dim tmpStr As String = ""
        Try
            Dim i As Int32
            Trans_ASCIIStr_HexStr = ""
            For i = 0 To Len(sAscii) - 1
                Trans_ASCIIStr_HexStr = Trans_ASCIIStr_HexStr & Trans_Byte_HexStr(Asc_8Bit(Mid(sAscii, i + 1, 1)), 2) & IIf(blnAddSpace, " ", "")
            Next
            tmpStr = Trans_ASCIIStr_HexStr
        Catch ex As Exception

        End Try
        Return tmpStr
    End Function

    ''' <summary>
    ''' Decodes hex digit pairs into a byte string: "4142" gives "AB". An odd trailing digit is
    ''' ignored, and an empty input gives "". If any pair is not valid hex, the whole result is ""
    ''' rather than a partial string.
    ''' </summary>
    Public Function Trans_HexStr_ASCIIStr(ByVal sHex As String) As String
        Dim sHexAll() As String
        Dim i As Int32
        Dim lenResult As Int32
        Dim tmpStr As String
        Try
            lenResult = Len(sHex) \ 2
            ReDim sHexAll(lenResult - 1)
            tmpStr = ""
            For i = 0 To lenResult - 1
                sHexAll(i) = Mid(sHex, 2 * i + 1, 2)
                tmpStr = tmpStr & Chr_8Bit(CInt("&H" & sHexAll(i)))
            Next
            Trans_HexStr_ASCIIStr = tmpStr
        Catch ex As Exception
            Trans_HexStr_ASCIIStr = ""    '有错后，返回值为空
        End Try
    End Function

    ''' <summary>
    ''' True only when the low 8 bits of the first character are the code of an ASCII hex digit,
    ''' 0-9, A-F or a-f; an empty string gives code 0 and therefore False. Because only the low byte
    ''' is checked, a wide character whose low byte matches, such as ChrW(&amp;H141), also passes.
    ''' </summary>
    Public Function IsHexCharacter(ByVal cHex As String) As Boolean
        If (Asc_8Bit(cHex) >= 48 And Asc_8Bit(cHex) <= 57) _
           Or (Asc_8Bit(cHex) >= 65 And Asc_8Bit(cHex) <= 70) _
           Or (Asc_8Bit(cHex) >= 97 And Asc_8Bit(cHex) <= 102) _
        Then IsHexCharacter = True
    End Function

#End Region

#Region "Common_Math"
    '--------------------------------------------
    ' Determine N which satisfy  2^N<=iInput
    ' iInput should be Byte.
    '--------------------------------------------
    Public Function Calc_2N_N(ByVal iInput As Int32) As Int32
        Dim i As Int32
        iInput = iInput Mod 256
        For i = 7 To 0 Step -1
            If 2 ^ i <= iInput Then Exit For
        Next
        Calc_2N_N = i
    End Function

    '用于按照二进制位图表示下使用的函数。
    '-----------------------------------------------
    '取得不是0的二进制位
    '-----------------------------------------------
    Public Function GetBitIndexString_IsNotZero(ByVal aByte As Byte, ByRef zeroBits As String, Optional ByVal SepString As String = ",", Optional ByVal PrefixIndexStr As String = "", Optional ByVal SurfixIndexStr As String = "") As String
        Dim i As Int32
        zeroBits = ""
        GetBitIndexString_IsNotZero = ""
        ' Bits are numbered 1-8 from the least significant. &H05 gives "1,3", and zeroBits
        ' "2,4,5,6,7,8".
        For i = 1 To 8
            If aByte And (2 ^ (i - 1)) Then
                GetBitIndexString_IsNotZero = GetBitIndexString_IsNotZero & IIf(GetBitIndexString_IsNotZero = "", "", SepString) & PrefixIndexStr & Format(i, "") & SurfixIndexStr
            Else
                zeroBits = zeroBits & IIf(zeroBits = "", "", SepString) & PrefixIndexStr & Format(i, "") & SurfixIndexStr
            End If
        Next
    End Function
    '-----------------------------------------------
    '取得不是0的二进制位的个数
    '-----------------------------------------------
    Public Function GetBitNum_IsNotZero(ByVal aByte As Byte) As Int32
        Dim i As Int32
        For i = 1 To 8
            If ((aByte) And (2 ^ (i - 1))) = 0 Then
                GetBitNum_IsNotZero = GetBitNum_IsNotZero + 1
            End If
        Next
        GetBitNum_IsNotZero = 8 - GetBitNum_IsNotZero
    End Function
#End Region

#Region "Panel"
    ''' <summary>
    ''' Index 0 gives the low byte and Index 1 the quotient by 256, e.g. &amp;H1234 gives &amp;H34
    ''' and &amp;H12. Index 1 fits a Byte only while iInput is below 65536, otherwise the conversion
    ''' throws; any other Index returns 0.
    ''' </summary>
    Public Function CalcGetTwoByteFromInt(ByVal iInput As Int32, ByVal Index As Int32) As Byte
        If Index = 0 Then
            CalcGetTwoByteFromInt = iInput Mod 256
        ElseIf Index = 1 Then
            CalcGetTwoByteFromInt = iInput \ 256
        End If
    End Function

#End Region

#Region "RS232 Recv Send Cache"
    Public Sub RS232EventProtect(ByVal m_MSComm As Object)
    End Sub

    Private Structure typeProtRawDataStruct
        Dim DataTime As Date
        Dim ZhanAddress As Int64
        Dim ProtRawData As String
    End Structure
    Private m_ProtRawDataSend(100) As typeProtRawDataStruct
    Private m_ProtRawDataSendIndex As Int32
    Private m_ProtRawDataRecv(100) As typeProtRawDataStruct
    Private m_ProtRawDataRecvIndex As Int32

    Public Sub SendRawDataToRecvCache(ByVal ZhanAddress As Int64, ByVal aStr As String, Optional ByVal SaveFlag As Boolean = False)

    End Sub
    Public Sub SendRawDataToSendCache(ByVal ZhanAddress As Int64, ByVal aStr As String, Optional ByVal SaveFlag As Boolean = False)
    End Sub

#End Region

    '*******************************************
    '* 函数名: TickTimeGet() As Int32
    '* 功能:
    '*      返回计时值时间点
    '*******************************************
    Public Function TickTimeGet() As Int32
        ' Raw signed tick count in milliseconds, usable as the start value for TickTimeGetLong or
        ' the Int32 overload of TickTimeIsArrived.
        TickTimeGet = GetTickCount()
    End Function

    '*******************************************
    '* 函数名: TickTimeIsArrived(ByVal FromTime As Date, ByVal ToTime As Date, ByVal intervalms As Int32) As Boolean
    '* 功能:
    '*      返回从FromTime到ToTime时间是否已经超过了intervalms
    '* 说明:  未测试
    '*******************************************
    Public Function TickTimeIsArrived(ByVal FromTime As Date, ByVal ToTime As Date, ByVal intervalms As Int32) As Boolean
        ' The comparison is strict, so a gap exactly equal to intervalms does not count as
        ' arrived.
        TickTimeIsArrived = False
        ' intervalms / 1000 / 3600 / 24 converts milliseconds to OLE days, e.g. 60000 ms is about
        ' 0.000694 days. The difference is taken as ToTime minus FromTime.
        If DateTime.FromOADate(ToTime.ToOADate - FromTime.ToOADate) > DateTime.FromOADate(intervalms / 1000 / 3600 / 24) Then TickTimeIsArrived = True
    End Function

    '*******************************************
    '* 函数名:TickTimeDelay(ByVal m As Int32)
    '* 功能:
    '*      延时m毫秒。
    '*******************************************
    Public Sub TickTimeDelay(ByVal m As Int32)
        ' Waits m milliseconds while pumping messages, like DelayMs but with the wrap check
        ' written inline. The normal exit comes when the count has not gone backwards and B - a
        ' reaches m. When the count has gone backwards, the elapsed time across the Int32 boundary
        ' is computed as in TickTimeGetLong, and the loop ends once it exceeds m. m of zero or
        ' less returns after one pass.
        Dim a As Int32, B As Int32
        a = GetTickCount()
        Do
            System.Windows.Forms.Application.DoEvents()
            B = GetTickCount()
            If B < a Then
                ' 防止在两时刻1,2内，离散数据Tick跳回0，而GetTickCount不进行归0操作，在0～2^31间变动，当((2^31-1)-a+b+2<m时，是否会有Bug？
                If Int32.MaxValue + B + (Int32.MaxValue - a) + 2 > m Then Exit Do
            End If
        Loop Until B >= a AndAlso B - a >= m

    End Sub


    '*******************************************
    '* 函数名:TickTimeIsArrived(ByVal firstTick As Int32, ByVal waitlong as Int32) As Boolean
    '* 功能:
    '       是否大于waitlong
    '*******************************************
    Public Function TickTimeIsArrived(ByVal firstTick As Int32, ByVal waitlong As Int32) As Boolean
        ' Checks whether waitlong milliseconds have passed since firstTick. A count not below
        ' firstTick uses the plain difference. A count below firstTick, with B negative and
        ' firstTick positive, is read as one step over the Int32 boundary and measured with the
        ' same formula as TickTimeGetLong; any other backward step returns True at once. DelayMs
        ' relies on this overload.
        TickTimeIsArrived = False
        Dim B As Int32
        B = GetTickCount()
        If B < firstTick Then
            If B < 0 And firstTick > 0 Then
                ' Example: firstTick 2147483000 and B -2147483000 give 1296 ms elapsed, so a
                ' waitlong of 1000 counts as arrived.
                If Int32.MaxValue + B + (Int32.MaxValue - firstTick) + 2 >= waitlong Then
                    TickTimeIsArrived = True
                End If
            Else
                TickTimeIsArrived = True
            End If
        Else
            If (B - firstTick) >= waitlong Then
                TickTimeIsArrived = True
            End If
        End If
    End Function
#Region "Text;Num"
    '--------------------------------------------
    '  以除逗号外的字符串分隔符格式的字符串得到目的串，并返回剩余串
    '--------------------------------------------
    Public Function StrGetFirstStrInStr(ByVal aStr As String, ByRef bStr As String, Optional ByVal SeperatorString As String = ",") As String
        ' Splits aStr at the first occurrence of the separator, compared case-sensitively: the
        ' trimmed text before it goes to bStr and the trimmed rest is returned. Without a
        ' separator, the whole trimmed string goes to bStr and "" is returned, so callers loop
        ' until the result is empty to visit each token. An empty separator means a comma.
        ' Example: "a, b, c" gives bStr "a" and returns "b, c".
        If SeperatorString = "" Then SeperatorString = ","

        If InStr(aStr, SeperatorString, CompareMethod.Binary) > 0 Then
            bStr = Trim(Left(aStr, InStr(aStr, SeperatorString, CompareMethod.Binary) - 1))
            StrGetFirstStrInStr = Trim(Mid(aStr, InStr(aStr, SeperatorString, CompareMethod.Binary) + Len(SeperatorString)))
        Else
            bStr = Trim(aStr)
            StrGetFirstStrInStr = ""
        End If
    End Function

    ''' <summary>
    ''' Returns the text before the last separator and puts the segment after it in bStr, by
    ''' stripping leading segments until no separator remains. Example: "C:\app\bin\x.exe" with "\"
    ''' gives bStr "x.exe" and returns "C:\app\bin". When aStr holds no separator, Left receives a
    ''' negative length, which raises an error, and the Catch leaves both results empty.
    ''' </summary>
    Public Function StrGetLastStrInStr(ByVal aStr As String, ByRef bStr As String, Optional ByVal SeperatorString As String = ",") As String
        Dim aCmdStr As String
        Try
            If aStr = "" Then
                bStr = ""
                StrGetLastStrInStr = ""
                Exit Function
            End If
            If SeperatorString = "" Then SeperatorString = ","
            ' A path from the system may part its folders with "/" (Mono).
            If SeperatorString = "\" Then aStr = Replace(aStr, "/", "\")
            aCmdStr = aStr
            Do While InStr(aCmdStr, SeperatorString, CompareMethod.Binary) > 0
                aCmdStr = Trim(Mid(aCmdStr, InStr(aCmdStr, SeperatorString, _
                         CompareMethod.Binary) + Len(SeperatorString)))
            Loop
            bStr = aCmdStr
            ' The prefix length is the full length minus the last segment and one separator: 16 -
            ' 5 - 1 = 10 characters in the example above.
            StrGetLastStrInStr = Left(aStr, Len(aStr) - Len(bStr) - Len(SeperatorString))
        Catch ex As Exception
            bStr = ""
            StrGetLastStrInStr = ""
        End Try
    End Function
    '*******************************************
    '* 函数名:StrTonStr(ByRef aStr As String, ByVal nlen As Int32) As String
    '* 功能:
    '*      获取字符串的长度满足字符串长度为nlen,不足补空格,长则截去.
    '*******************************************
    Public Function StrTonStr(ByRef aStr As String, ByVal nlen As Int32) As String
        ' Example: "abc" with nlen 5 gives "abc  ", and with nlen 2 gives "ab".
        Select Case Len(aStr)
            Case Is >= nlen
                StrTonStr = Left(aStr, nlen)
            Case Else
                StrTonStr = aStr & Space(nlen - Len(aStr))
        End Select
    End Function

    '行如：获取类似A,1;B,2;C,3 形式的字符串，已知第二项的内容,而获取第一项
    Public Function StrGet_pnStr(ByRef aStr As String, ByVal pn As Int32) As String
        ' Treats aStr as entries separated by ';', each split at its first ',' into a key and a
        ' value. The entry whose key has numeric value pn under Val is found, its value is
        ' returned, and the entry is removed from aStr, which is ByRef. Example: "1,A;2,B;3,C"
        ' with pn 2 returns "B" and leaves aStr as "1,A;3,C". Without a match, aStr is restored
        ' and "" is returned. Since Val of non-numeric text is 0, pn 0 matches the first such key.
        Dim bStr As String
        Dim onestr, restStr As String
        Dim restRead As String
        Dim oldstr As String
        onestr = ""
        restStr = ""
        restRead = ""
        oldstr = aStr
        If aStr = "" Then StrGet_pnStr = "" : Exit Function
Next_Mark:
        aStr = StrGetFirstStrInStr(aStr, onestr, ";")
        bStr = StrGetFirstStrInStr(onestr, restStr, ",")
        If pn = Val(restStr) Then
            StrGet_pnStr = bStr
            ' Rejoins the entries already passed with those not yet read, adding ';' only when
            ' both sides are non-empty, so the matched entry drops out without leaving a stray
            ' separator.
            aStr = restRead & IIf(restRead <> "" And aStr <> "", ";", "") & aStr
            Exit Function
        Else
            restRead = restRead & IIf(restRead = "", "", ";") & onestr
        End If
        If aStr <> "" Then GoTo Next_Mark
        aStr = oldstr
        StrGet_pnStr = ""
    End Function


    ''' <summary>
    ''' Replaces every occurrence of aChar in aStr with bChar, searching from the start of the
    ''' string on each pass. An empty or whitespace-only aChar leaves aStr unchanged.
    ''' IbcGetLineFromCFGFile uses this to turn full-width commas into ASCII ones.
    ''' </summary>
    Public Function StrChangeStrCharToChar(ByVal aStr As String, ByVal aChar As String, ByVal bChar As String) As String
        Dim bStr As String
        Dim i As Int32
        If Trim(aChar) <> "" Then
            Do While InStr(aStr, aChar, CompareMethod.Binary) > 0
                i = InStr(aStr, aChar, CompareMethod.Binary)
                bStr = ""
                If i > 1 Then bStr = Left(aStr, i - 1)
                bStr = bStr & bChar
                ' Right takes the text after the match: in "a，b" the match is at position 2 of 3
                ' characters, so 3 - 2 + 1 - 1 = 1 character, "b", is kept.
                If Len(aStr) > i Then bStr = bStr & Right(aStr, Len(aStr) - i + 1 - Len(aChar))
                aStr = bStr
            Loop
        End If
        StrChangeStrCharToChar = aStr
    End Function
#End Region

#Region "BCD"

    ''' <summary>
    ''' Packs the last two decimal digits of the magnitude into one BCD byte, returned as one
    ''' character: 42 gives &amp;H42, and -123 gives &amp;H23.
    ''' </summary>
    Public Function Calc_TransAByte_IntToBCD(ByVal iVal As Int32) As String
        'Returns 2 bytes corresponding to input value
        'Real unit byte's range is X0----09
        iVal = Math.Abs(iVal) Mod 100
        Return Chr_8Bit(iVal Mod 10 + (iVal \ 10) * 16)
    End Function

    ''' <summary>
    ''' Scales iVal by 10 ^ dTimesTen, drops the fraction and keeps the last two digits as one BCD
    ''' byte, returned as one character. Example: 4.56 with dTimesTen 1 becomes 45.6, then 45, then
    ''' &amp;H45. With bSign, the tens digit is kept modulo 8 and bit 7 marks a negative value, so
    ''' -45 gives &amp;HC5 and only magnitudes below 80 survive intact.
    ''' </summary>
    Public Function Calc_TransAByte_DoubleToBCD(ByVal iVal As Double, Optional ByVal dTimesTen As Int32 = 0, Optional ByVal bSign As Boolean = False) As String
        'Returns 2 bytes corresponding to input value
        'Real unit byte's range is 0X----09X
        Dim aByte As Byte
        iVal = iVal * (10 ^ dTimesTen)
        If bSign Then
            Dim isNonNegative As Boolean
            If iVal >= 0 Then isNonNegative = True
            iVal = Fix(Math.Abs(iVal) Mod 100)
            aByte = (iVal Mod 10) + ((iVal \ 10) Mod 8) * 16 + CByte(IIf(isNonNegative, 0, 128))
            Return Chr_8Bit(aByte)

        Else
            iVal = Fix(Math.Abs(iVal) Mod 100)
            aByte = (iVal Mod 10) + (iVal \ 10) * 16
            Return Chr_8Bit(aByte)
        End If
    End Function

    ''' <summary>
    ''' Weights the low nibble by 10 ^ (dTimesTen - 1) and the high nibble by 10 ^ dTimesTen:
    ''' &amp;H45 gives 45 with dTimesTen 1 and 4.5 with dTimesTen 0. No sign bit is interpreted.
    ''' </summary>
    Public Function Calc_TransAByte_BCDToVal(ByVal iByte As Byte, ByVal dTimesTen As Int32) As Double
        'Returns 2 bytes corresponding to input value
        Return (iByte And 15) * 10 ^ (dTimesTen - 1) + ((iByte And 240) / 16) * (10 ^ dTimesTen)
    End Function

    ''' <summary>
    ''' Encodes the magnitude as bytesCount packed BCD bytes, lowest two digits first. Digits beyond
    ''' 2 * bytesCount are dropped, and bytesCount 0 returns "". Example: 123456 with 3 bytes gives
    ''' &amp;H56, &amp;H34, &amp;H12.
    ''' </summary>
    Public Function Calc_Trans_LongToBCD(ByVal lngVal As Long, ByVal bytesCount As Byte, Optional ByVal bSign As Boolean = False) As String
        Dim isNonNegative As Boolean     'Return bytesCount bytes corresponding to input value
        Dim bytePos As Int32
        Dim bRealByte As Byte
        Dim strResult As String = ""
        Dim tmpLong As Long
        Calc_Trans_LongToBCD = ""
        If bytesCount = 0 Then Exit Function
        If lngVal >= 0 Then isNonNegative = True
        lngVal = Math.Abs(lngVal)
        If bSign Then
            For bytePos = 1 To bytesCount
                tmpLong = lngVal Mod (10 ^ (2 * bytePos))
                bRealByte = tmpLong \ (10 ^ (2 * bytePos - 2))
                bRealByte = (bRealByte Mod 10) + (bRealByte \ 10) * 16
                If bytePos < bytesCount Then
                    Calc_Trans_LongToBCD = Calc_Trans_LongToBCD & Chr_8Bit(bRealByte)
                Else
                    ' With bSign, bit 7 of the last byte is reserved for the sign, so a top digit
                    ' pair of 80 or more loses that bit before a negative value sets it. Example:
                    ' -1234 with 2 bytes gives &H34 then &H12 + &H80 = &H92.
                    If bRealByte >= 128 Then bRealByte = (bRealByte) Mod 128
                    Calc_Trans_LongToBCD = Calc_Trans_LongToBCD & Chr_8Bit(bRealByte + CByte(IIf(isNonNegative, 0, 128)))
                End If
            Next
        Else
            For bytePos = 1 To bytesCount
                tmpLong = lngVal Mod (10 ^ (2 * bytePos))
                bRealByte = tmpLong \ (10 ^ (2 * bytePos - 2))
                bRealByte = (bRealByte Mod 10) + (bRealByte \ 10) * 16
                Calc_Trans_LongToBCD = Calc_Trans_LongToBCD & Chr_8Bit(bRealByte)
            Next
        End If

    End Function

    ''' <summary>
    ''' Reads bytesCount BCD bytes of aStr, lowest digit pair first, taking each nibble modulo 10.
    ''' Missing characters read as 0 through Asc_8Bit, and bytesCount 0 returns 0.
    ''' </summary>
    Public Function Calc_Trans_BCDToLong(ByVal aStr As String, ByVal bytesCount As Byte, Optional ByVal bSign As Boolean = False) As Long
        ' Returns bytesCount bytes corresponding to input value
        ' Real unit byte's range is X0----09X, if bSign is True, the top unit of highest  byte stand for sign
        Dim isNonNegative As Boolean, bytePos As Int32
        Dim result As Long = 0
        Dim bRealByte As Byte
        Dim tmpLong As Long = 0

        If bytesCount = 0 Then Exit Function
        If bSign Then
            bRealByte = Asc_8Bit(Mid(aStr, bytesCount, 1))
            If bRealByte >= 128 Then
                isNonNegative = False
            Else
                isNonNegative = True
            End If
        Else
            isNonNegative = True
        End If

        For bytePos = 1 To bytesCount
            bRealByte = Asc_8Bit(Mid(aStr, bytePos, 1))
            If bSign Then
                If bytePos < bytesCount Then
                    tmpLong = tmpLong + ((bRealByte And 15) Mod 10 + ((bRealByte \ 16) Mod 10) * 10) _
                                     * (10 ^ (2 * bytePos - 2))
                Else
                    ' The last byte's high nibble is taken modulo 8 because bit 7 is the sign:
                    ' &H34, &H92 give 34 + 12 * 100 = 1234, which is negated to -1234 at the end.
                    tmpLong = tmpLong + ((bRealByte And 15) Mod 10 + ((bRealByte \ 16) Mod 8) * 10) _
                                     * (10 ^ (2 * bytePos - 2))
                End If
            Else
                tmpLong = tmpLong + ((bRealByte And 15) Mod 10 + ((bRealByte \ 16) Mod 10) * 10) _
                                 * (10 ^ (2 * bytePos - 2))
            End If
        Next
        tmpLong = tmpLong * CInt(IIf(isNonNegative, 1, -1))
        Calc_Trans_BCDToLong = tmpLong

    End Function
#End Region

#Region "2*8Bit to Int or Whatever"
    '  Transform  to Intiger
    Public Function StrByte2ToInt(ByVal abyte() As Byte, ByVal startindex As Int32, Optional ByVal alen As Int32 = 2) As Int32
        ' Reads two bytes big-endian, high byte first: {&H12, &H34} gives &H1234 = 4660.
        ' startindex + 1 must be inside the array.
        StrByte2ToInt = abyte(startindex) * 256 + abyte(startindex + 1)
    End Function

    ' Transform to  0-65536 ASCII Combining or nothing
    Public Function StrBytenToString(ByVal abyte() As Byte, ByVal startindex As Int32, Optional ByVal alen As Int32 = 2) As String
        ' Copies alen bytes from startindex into a byte string, one character per byte; indexes
        ' past the end of the array throw.
        Dim i As Int32
        StrBytenToString = ""
        For i = 0 To alen - 1
            StrBytenToString = StrBytenToString & ChrW(abyte(startindex + i))
        Next
    End Function
    Public Function StrChar2ToInt(ByVal sChar As String) As Int32
        ' Builds a big-endian value from the low 8 bits of each of the two characters: ChrW(&H12)
        ' & ChrW(&H34) gives 4660. Any length other than 2 returns 0.
        If Len(sChar) = 2 Then StrChar2ToInt = Asc_8Bit(Mid(sChar, 1, 1)) * 256 + Asc_8Bit(Mid(sChar, 2, 1))
    End Function
    Public Function StrIntToChar2(ByVal i As Int32) As String
        ' Reverse of StrChar2ToInt: 4660 gives ChrW(&H12) & ChrW(&H34). A negative value returns
        ' "", and values of 65536 or more lose their upper bits because Chr_8Bit wraps the high
        ' byte modulo 256.
        StrIntToChar2 = ""
        If i < 0 Then Exit Function
        StrIntToChar2 = Chr_8Bit(i \ 256) + Chr_8Bit(i Mod 256)
    End Function
#End Region

#Region "Database Locale value "
    '整数字符串
    Public Function IsIntNumber(ByVal StrInput As String) As Boolean
        ' True only for a non-empty run of ASCII digits; signs, spaces and decimal points all
        ' fail, so "-5" and "1.0" give False.
        Dim i As Int32
        IsIntNumber = False
        If StrInput = "" Then Exit Function
        For i = 1 To Len(StrInput)
            If Not (Asc(Mid(StrInput, i, 1)) >= 48 And Asc(Mid(StrInput, i, 1)) <= 57) Then
                Exit Function
            End If
        Next
        IsIntNumber = True
    End Function
#End Region

#Region "SMS -- "
    Public Function Trans_PhoneNum_Ascii(ByVal PhoneNum As String) As String
        ' Packs a dialled number into eight bytes of two nibbles each, the first nibble high.
        ' Digits keep their value, ',' becomes 10, '#' becomes 11, and spaces and other characters
        ' are skipped. Once the input (trimmed, first 16 characters) is used up, the remaining
        ' nibbles are filled with 15. Example: "123" gives &H12, &H3F and six &HFF bytes. Errors
        ' are shown in a message box, and the result stays "".
        Dim i As Int32, j As Int32
        Dim tmpStr As String
        Dim iPN(15) As Byte
        Trans_PhoneNum_Ascii = ""
        Try
            PhoneNum = Mid$(Trim$(PhoneNum), 1, 16)
            i = 1
            Do '去掉前/中/后无效的字符
                tmpStr = Mid$(PhoneNum, i, 1)
                i = i + 1
                ' Mid past the end returns "", which is how the loop detects the end of the input
                ' and starts padding with 15.
                If tmpStr = "" Then
                    iPN(j) = 15
                    j = j + 1
                    GoTo CheckNext
                End If
                If tmpStr = " " Then GoTo CheckNext
                If tmpStr = "," Then
                    iPN(j) = 10
                    j = j + 1
                    GoTo CheckNext
                End If
                If tmpStr = "#" Then
                    iPN(j) = 11
                    j = j + 1
                    GoTo CheckNext
                End If
                If (Asc(tmpStr) >= 48 And Asc(tmpStr) <= 57) Then
                    iPN(j) = CByte(tmpStr)
                    j = j + 1
                End If
CheckNext:
            Loop Until j = 16

            tmpStr = ""
            For i = 0 To 7
                tmpStr = tmpStr & Chr_8Bit(iPN(i * 2) * 16 + iPN(i * 2 + 1))
            Next

            Trans_PhoneNum_Ascii = tmpStr

        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Function

    Public Function Trans_Ascii_PhoneNum(ByVal ASCIIStr As String) As String
        ' Reverse of Trans_PhoneNum_Ascii: each of the first eight characters yields its high and
        ' low nibble, and missing characters count as two 15s. Nibbles map back to digits, ',' for
        ' 10 and '#' for 11, while 12 to 15 are dropped. Example: &H12, &H3F, &HFF... gives "123".
        Dim i As Int32, j As Int32
        Dim tmpStr As String
        Dim iPN(15) As Byte
        Trans_Ascii_PhoneNum = ""
        Try
            ASCIIStr = Mid$(ASCIIStr, 1, 8)
            i = 1
            Do
                tmpStr = Mid$(ASCIIStr, i, 1)
                i = i + 1
                If tmpStr <> "" Then
                    iPN(j) = Asc_8Bit(tmpStr) \ 16
                    iPN(j + 1) = Asc_8Bit(tmpStr) Mod 16
                Else
                    iPN(j) = 15
                    iPN(j + 1) = 15
                End If
                j = j + 2
            Loop Until j = 16

            tmpStr = ""
            For i = 0 To 15
                If iPN(i) < 10 Then
                    tmpStr = tmpStr & Format(iPN(i), "")
                ElseIf iPN(i) = 10 Then
                    tmpStr = tmpStr & ","
                ElseIf iPN(i) = 11 Then
                    tmpStr = tmpStr & "#"
                End If
            Next

            Trans_Ascii_PhoneNum = tmpStr
        Catch ex As Exception
            MessageBox.Show(ex.Message, MSGBOXTITLE, MessageBoxButtons.OK)
        End Try
    End Function
#End Region

    Sub New()
        ' Fills m_Path with the folder of the executing assembly plus a trailing backslash, using
        ' StrGetLastStrInStr to drop the file name; fileName receives that name and is then
        ' discarded. Example: a location of "C:\app\tool.dll" gives "C:\app\".
        Dim fileName As String
        fileName = ""
        Dim asmPath As String
        asmPath = System.Reflection.Assembly.GetExecutingAssembly.Location
        asmPath = StrGetLastStrInStr(asmPath, fileName, "\")
        Me.m_Path = asmPath & "\"
    End Sub

    Function GetPixel_new(ByVal aobj As Control, ByVal x As Integer, ByVal y As Integer) As Boolean
    End Function
    Function SetPixel_new(ByVal aobj As Control, ByVal x As Integer, ByVal y As Integer, ByVal acolor As Integer) As Boolean
    End Function
#Region "Bytes with String"
    Public Function Bytes2String(ByRef bytes() As Byte, Optional ByVal count As Integer = 0) As String
        ' Decodes UTF-16 little-endian bytes, low byte first for each character: {&H41, 0, &H42,
        ' 0} gives "AB". count 0 means the whole array, an odd count ignores the last byte, and an
        ' empty array returns "".
        If count = 0 Then count = bytes.Length
        If count = 0 Then Return ""
        Dim i As Integer
        Dim c(count \ 2 - 1) As Char
        For i = 0 To count \ 2 - 1
            c(i) = ChrW(bytes(i * 2 + 1) * 256 Or bytes(i * 2))
        Next
        Return New String(c)
    End Function

    Public Function String2Bytes(ByRef str As String) As Byte()
        ' Encodes each UTF-16 code unit as two bytes, low byte first, the reverse of Bytes2String:
        ' "AB" gives {&H41, 0, &H42, 0}. An empty string returns Nothing, not an empty array.
        Dim alen As Integer = str.Length
        If alen = 0 Then Return Nothing
        Dim bytes(alen * 2 - 1) As Byte
        Dim rawStr() As Char = str
        Dim i As Integer
        For i = 0 To alen - 1
            bytes(i * 2) = AscW(rawStr(i)) Mod 256
            bytes(i * 2 + 1) = AscW(rawStr(i)) \ 256
        Next
        Return bytes
    End Function

    Public Function ReadBytesFromFile(ByVal sFile As String) As Byte()
        ' Opens the file read-only and reads its whole length in one call; exceptions such as a
        ' missing file propagate to the caller.
        Dim fs As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read)
        Dim reader As New System.IO.BinaryReader(fs)
        Dim bytes() As Byte = reader.ReadBytes(fs.Length)
        reader.Close()
        fs.Close()
        Return bytes
    End Function

    Public Sub WriteBytesToFile(ByRef bytes() As Byte, ByVal sFile As String)
        ' FileMode.Create replaces any existing file and FileShare.None blocks other opens while
        ' writing; BinaryWriter.Write of a Byte array writes the raw bytes with no length prefix.
        Dim fs As New System.IO.FileStream(sFile, IO.FileMode.Create, IO.FileAccess.Write _
                                            , IO.FileShare.None)
        Dim writer As New System.IO.BinaryWriter(fs)
        writer.Write(bytes)
        writer.Close()
        fs.Close()

    End Sub
#End Region

End Class
