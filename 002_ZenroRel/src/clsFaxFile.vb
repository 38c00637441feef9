Imports System.Data.Odbc
Imports Fax99XML
Imports System.Data
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class clsFaxFile

    ''' <summary>
    ''' Holds the path last passed to GetFaxPages; no other method here reads or writes it.
    ''' </summary>
    Dim m_FileName As String
#Region "tiff相关方法_start"

#Region "Win32Api_tiff函数"
    ''' <summary>
    ''' These ConvertAgent.dll entry points are used as a session by TranFileToTif: InitAgent, then
    ''' header and footer, then ConvertDoc and GetTiffPageCount, and CleanAgent last. Declare passes
    ''' the String arguments as ANSI by default.
    ''' </summary>
    Private Declare Function InitAgent Lib "ConvertAgent.dll" (ByVal aType As Integer, ByVal aWaitTime As Integer, ByVal RegName As String, ByVal RegCode As String) As Integer
    Private Declare Function ConvertDoc Lib "ConvertAgent.dll" (ByVal SFile As String, ByVal DFile As String) As Integer
    Private Declare Function CleanAgent Lib "ConvertAgent.dll" () As Integer
    Private Declare Function SetPageHeader Lib "ConvertAgent.dll" (ByVal szContent As String) As Integer
    Private Declare Function SetPageFooter Lib "ConvertAgent.dll" (ByVal szContent As String) As Integer
    Private Declare Function GetTiffPageCount Lib "ConvertAgent.dll" (ByVal szFileName As String) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    '功能：tif合并
    'strHeadTiff: 合并tiff的前 半部分全路径
    'strMainTiff: 合并tiff的 后半部分全路径
    'strNewTiff: 合并后的tiff全路径
    'return: 0 成功 非0 失败 
    Private Declare Function TiffMerge Lib "TiffMerge.dll" (ByVal strHeadTiff As String, ByVal strMainTiff As String, ByVal strNewTiff As String) As Integer

    Private Declare Function PDFToImageConverter Lib "pdf2image.dll" (ByVal szPDFFileName As String, _
                                                           ByVal szOutputName As String, _
                                                           ByVal szUserPassword As String, _
                                                           ByVal szOwnPassword As String, _
                                                           ByVal xresolution As Integer, _
                                                           ByVal yresolution As Integer, _
                                                           ByVal bitcount As Integer, _
                                                           ByVal compression As Integer, _
                                                           ByVal quality As Integer, _
                                                           ByVal grayscale As Integer, _
                                                           ByVal multipage As Integer, _
                                                           ByVal firstPage As Integer, _
                                                           ByVal lastPage As Integer) As Integer
    Private Declare Sub PDFToImageSetCode Lib "pdf2image.dll" (ByVal szRegcode As String)
    Private Declare Sub PDFToImageSetProgressCBFunc Lib "pdf2image.dll" (ByVal newFunc As Long)
#End Region
#Region "tiff函数用的参数_start"
    'PDF参数
    Public Enum CompressionType        'Compression type.
        ''' <summary>
        ''' The enum values are the TIFF Compression tag codes, so &amp;H8005 (32773) is PackBits;
        ''' the chosen member is passed to the converter as its integer code.
        ''' </summary>
        COMPRESSION_NONE = 1
        COMPRESSION_CCITTRLE = 2
        COMPRESSION_CCITTFAX3 = 3
        COMPRESSION_CCITTFAX4 = 4
        COMPRESSION_LZW = 5
        COMPRESSION_JPEG = 7
        COMPRESSION_PACKBITS = &H8005
    End Enum
#End Region

#Region "tiff函数_start"
    ''' <summary>
    ''' The Long and Boolean arguments are narrowed implicitly to the Integer parameters of
    ''' PDFToImageConverter, so True arrives as -1 and False as 0. An overflowing Long throws and is
    ''' reported as -1.
    ''' </summary>
    Public Function ConvertPDFToImage(ByVal strInputPDF As String, _
                                       ByVal strOutputImage As String, _
                                       ByVal strUsername As String, _
                                       ByVal strPassword As String, _
                                       ByVal lngXDPI As Long, _
                                       ByVal lngYDPI As Long, _
                                       ByVal lngBitCount As Long, _
                                       ByVal enumCompression As CompressionType, _
                                       ByVal lngQuality As Long, _
                                       ByVal blnGreyscale As Boolean, _
                                       ByVal blnMultipage As Boolean, _
                                       ByVal lngFirstPage As Long, _
                                       ByVal lngLastPage As Long) As Long
        ' A DLL that cannot be loaded, or a missing entry point, raises an exception here, so -1
        ' also covers "library not available" as well as a converter error code.
        Try
            'Call the conversion function
            ConvertPDFToImage = PDFToImageConverter(strInputPDF, strOutputImage, strUsername, strPassword, lngXDPI, lngYDPI, lngBitCount, enumCompression, lngQuality, blnGreyscale, blnMultipage, lngFirstPage, lngLastPage)
        Catch ex As Exception
            ConvertPDFToImage = -1
        End Try

    End Function


    ''' <summary>
    ''' Only registers the code with pdf2image.dll; PdfToTif repeats the same registration itself
    ''' before each conversion, so calling this first is not required by PdfToTif.
    ''' </summary>
    Public Sub InitPdfToTif()
        Dim strRegcode As String

        Try
            'Set the REGCODE
            strRegcode = "YOUR_PDF2IMAGE_REGCODE"
            Call PDFToImageSetCode(strRegcode)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The merged file holds HeadFile's pages followed by MainFile's pages. It returns 0 on
    ''' success, the DLL's non-zero code on failure, or -1 if the call throws.
    ''' </summary>
    Public Function CallTiffMerge(ByVal HeadFile As String, ByVal MainFile As String, ByVal NewFile As String) As Integer

        Try

            CallTiffMerge = TiffMerge(HeadFile, MainFile, NewFile)
        Catch ex As Exception
            CallTiffMerge = -1
        End Try

    End Function

    ''' <summary>
    ''' Must precede CallConvertDoc in each conversion. TranFileToTif calls it per file and pairs it
    ''' with CallCleanAgent, so the agent is never left initialised between conversions when no
    ''' exception occurs.
    ''' </summary>
    Public Function CallInitAgent() As Integer
        Dim RegName As String
        Dim RegCode As String
        Dim lngConvType As Integer
        Dim lngTimeOut As Integer
        Try
            lngConvType = 3
            lngTimeOut = 300
            RegName = "YOUR_CONVERTAGENT_REGNAME"
            RegCode = "YOUR_CONVERTAGENT_REGCODE"

            CallInitAgent = InitAgent(lngConvType, lngTimeOut, RegName, RegCode)
        Catch ex As Exception
            CallInitAgent = -1
        End Try
    End Function
    ''' <summary>
    ''' All the Call* wrappers share one convention: they pass the DLL result through unchanged and
    ''' map any thrown exception to -1.
    ''' </summary>
    Public Function CallCleanAgent() As Integer
        Try
            CallCleanAgent = CleanAgent()
        Catch ex As Exception
            CallCleanAgent = -1
        End Try
    End Function
    Public Function CallConvertDoc(ByVal SFile As String, ByVal DFile As String) As Integer
        Try

            CallConvertDoc = ConvertDoc(SFile, DFile)
        Catch ex As Exception
            CallConvertDoc = -1
        End Try
    End Function
    Public Function CallSetPageHeader(ByVal aContent As String) As Integer
        Try
            CallSetPageHeader = SetPageHeader(aContent)
        Catch ex As Exception
            CallSetPageHeader = -1
        End Try
    End Function
    Public Function CallSetPageFooter(ByVal aStr As String) As Integer
        Try
            CallSetPageFooter = SetPageFooter(aStr)
        Catch ex As Exception
            CallSetPageFooter = -1
        End Try
    End Function
    ''' <summary>
    ''' TranFileToTif treats any negative result here, including -1 from a thrown exception, as a
    ''' failed conversion.
    ''' </summary>
    Public Function CallGetTiffPageCount(ByVal aFilename As String) As Integer
        Try
            CallGetTiffPageCount = GetTiffPageCount(aFilename)
        Catch ex As Exception
            CallGetTiffPageCount = -1
        End Try
    End Function

#End Region
#End Region
    ''' <summary>
    ''' Maps a numeric fax status to its Chinese display text. Codes 0 to 10 describe the conversion
    ''' stage, 20 to 37 the sending stage, and 100 success.
    ''' </summary>
    Public Function Failedreason(ByVal aStatus As Integer) As String
        Dim aResult As String
        Select Case aStatus
            '用户端
            '发送用户
            Case 0
                aResult = ("等待转换")
            Case 1
                aResult = ("无法转换")
            Case 2
                aResult = ("正在同步")
            Case 3
                aResult = ("转换to发送(未能发送)")
            Case 4
                aResult = ("处理完毕")
            Case 5
                aResult = ("等待处理")
            Case 6
                aResult = ("文件不存在")
            Case 7
                aResult = ("页数超限")
            Case 8
                aResult = ("正在处理")
            Case 9
                aResult = ("")
            Case 10
                aResult = ("余额不足")
            Case 20
                aResult = ("等待发送")
            Case 21
                aResult = ("正在发送")
            Case 22
                aResult = ("发送失败")
            Case 23
                aResult = ("未能发送")
            Case 24
                aResult = ("")
            ' VB Select Case does not fall through, so 25 to 29 run empty bodies. Like any code
            ' not listed, they leave aResult as Nothing, which is what gets returned.
            Case 25
            Case 26
            Case 27
            Case 28
            Case 29
            Case 30
                aResult = ("线路忙")
            Case 31
                aResult = ("无人接听")
            Case 32
                aResult = ("对方挂断")
            Case 33
                aResult = ("信号中断")
            Case 34
                aResult = ("号码未接通")
            Case 35
                aResult = ("号码不存在")
            Case 36
                aResult = ("发送失败")
            Case 37
                aResult = ("发送失败")
            Case 40
                aResult = ("")
            Case 41
                aResult = ("")
            Case 100    ' 发送成功完成
                aResult = ("发送成功")
        End Select
        Failedreason = (aResult)
    End Function
    ''' <summary>
    ''' Reads one value from the para table through the ODBC DSN faxpara. The "?" marker is
    ''' positional, so the parameter name given to AddWithValue is not matched by name.
    ''' </summary>
    Public Function GetPara(ByVal aName As String) As String
        Dim oParadb As OdbcConnection = New OdbcConnection("dsn=faxpara")
        Dim da As OdbcDataAdapter
        Dim cb As OdbcCommandBuilder
        Dim ds As DataSet = New DataSet
        Dim aValue As String
        Dim aSql As String

        aSql = "select * from para where pname=?"
        da = New OdbcDataAdapter(aSql, oParadb)
        ' If() replaces a Nothing name with "", so the query always receives a bound value.
        da.SelectCommand.Parameters.AddWithValue("pname", If(aName, ""))
        cb = New OdbcCommandBuilder(da)
        da.Fill(ds, "para")
        ' A missing name yields "". When names are duplicated, only the first returned row is
        ' used, and its pvalue is trimmed.
        If (ds.Tables("para").Rows.Count = 0) Then
            aValue = ""
        Else
            aValue = Trim(ds.Tables(0).Rows(0).Item("pvalue"))
        End If
        oParadb.Close()
        oParadb = Nothing
        GetPara = aValue
    End Function
    ''' <summary>
    ''' Counts the frames of a multi-page image, which for a fax TIFF is its page count. A missing
    ''' file exits with the Integer default 0, while other load errors propagate to the caller.
    ''' </summary>
    Public Function GetFaxPages(ByVal FaxFileName As String) As Integer
        Dim FaxPages As Integer
        m_FileName = FaxFileName
        Dim tiffImage As System.Drawing.Image

        Try
            tiffImage = Image.FromFile(m_FileName)

        Catch fnfException As FileNotFoundException
            Exit Function
        End Try

        ' Frame counts are per dimension; the first listed dimension of a TIFF is its page
        ' dimension, so GetFrameCount on it gives the number of pages.
        Dim tiffDimensions As Guid = tiffImage.FrameDimensionsList(0)
        Dim tiffFrameDimension As System.Drawing.Imaging.FrameDimension = New _
            System.Drawing.Imaging.FrameDimension(tiffDimensions)
        'Gets the total number of frames in the .tiff file.
        FaxPages = tiffImage.GetFrameCount(tiffFrameDimension)
        ' Image.FromFile keeps the file locked until the image is disposed, so disposing here lets
        ' later steps overwrite or delete the TIFF.
        tiffImage.Dispose()
        Return FaxPages
    End Function

    ''' <summary>
    ''' Returns the first installed GDI+ encoder whose MimeType matches the given string exactly,
    ''' for example "image/tiff", or Nothing if none matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    Public Function TranFile(ByVal sFile As String, ByVal dFile As String) As Boolean
        Try


            TranFile = True
        Catch ex As Exception
            TranFile = False
        End Try
    End Function

#Region "辅助函数_start"
    ''' <summary>
    ''' Works on a full path with a three-letter extension. For C:\fax\a.doc it writes
    ''' C:\fax\a_tmp.txt, converts it to C:\fax\a_tmp.tif, converts the document to
    ''' C:\fax\a_main.tif, and merges both into C:\fax\a.tif.
    ''' </summary>
    Public Function AddPageHead(ByVal aFile As String, ByVal astr As String) As Boolean
        Dim aDocFile As String
        Dim aTiffFile As String
        ' On Error GoTo L0
        Dim aBoolMerge As Boolean = False
        aDocFile = Left(aFile, Len(aFile) - 4) & "_tmp.doc"
        aTiffFile = Left(aDocFile, Len(aDocFile) - 3) & "tif"
        ' The cover page (To, Fax, To company, From, From company, Subject) is written as text, made a
        ' page and put before the document's pages in aFile's base name .tif.
        Dim aField() As String = Split(astr & "$^$$^$$^$$^$$^$", "$^$")
        ' Appending five separators guarantees aField(5) exists. For example, "Ann$^$123" splits
        ' into seven fields, the last five empty, so missing fields print as blanks instead of
        ' throwing.
        Dim aCover As String = Left(aDocFile, Len(aDocFile) - 3) & "txt"
        Dim aMainTiff As String = Left(aFile, Len(aFile) - 4) & "_main.tif"
        IO.File.WriteAllText(aCover, "To: " & aField(0) & vbLf & "Fax: " & aField(1) & vbLf & "Company: " & aField(2) & vbLf & vbLf & "From: " & aField(3) & vbLf & "Company: " & aField(4) & vbLf & vbLf & "Subject: " & aField(5) & vbLf)
        ' Or does not short-circuit, so both conversions run even when the first fails. Either
        ' result of 0 or less aborts with False before any merge.
        If TranFileToTif(aCover, aTiffFile, "", "") <= 0 Or TranFileToTif(aFile, aMainTiff, "", "") <= 0 Then Return aBoolMerge
        ' True only when TiffMerge reports 0.
        Return CallTiffMerge(aTiffFile, aMainTiff, Left(aFile, Len(aFile) - 4) & ".tif") = 0
L0:
        Return aBoolMerge
    End Function

    ''' <summary>
    ''' Builds the one-line header that TranFileToTif prints on each page.
    ''' </summary>
    Public Function GetHeader(ByVal Sender As String, ByVal Receiver As String, ByVal User_id As String, ByVal Send_time As String, ByVal Caller_Num As String) As String
        Dim aHeader As String
        'On Error GoTo L0
        Dim aEmptry As String

        aEmptry = ""
        ' A Receiver of Nothing and an empty Receiver both count as "" here.
        If Receiver <> "" Then
            aHeader = aHeader & "    To: " & Receiver
        End If

        If (Trim(Sender) <> "") Then
            aHeader = aHeader & "       From: " & Sender
        End If
        If (Len(aHeader) > 0) Then
            aHeader = aHeader & "       Date: " & Send_time
        End If
        ' aHeader starts as Nothing, which equals "" in VB. With no Receiver and no Sender the
        ' result is just "       From: <User_id>       Date: <Send_time>". Otherwise the Date part
        ' is added before the final From part.
        If (aHeader = "") Then
            aHeader = aHeader & "       From: " & User_id
        ElseIf Caller_Num = "01000000001" Then
            aHeader = aHeader & "       From: " & User_id
        Else
            aHeader = aHeader & "       From: " & Caller_Num
        End If
        aHeader = aHeader & "       Date: " & Send_time

        Return aHeader
L0:
        Return aEmptry

    End Function

    ''' <summary>
    ''' 功能：合并传真文件
    ''' 
    ''' </summary>
    ''' <param name="bFileName">传真文件的名:不带路径如:a,b,c</param>
    ''' <param name="FaxPath">传真所在路径</param>
    ''' <returns>bFileName=全路径(aFileName.tif)</returns>
    ''' <remarks></remarks>
    Public Function MergeFaxFiles(ByVal bFileName As String, ByVal FaxPath As String) As String
        ' Converts each comma-separated file under FaxPath to TIFF and merges them in list order
        ' into one TIFF. It returns only the bare file name plus .tif, not a full path.
        Dim MergeTifFile As String              '合并后新的文件名
        'On Error GoTo L0
        Dim xmFileName As String
        Dim aFileName As String      '文件名如: 20040929aaaa_1 不带扩展名
        Dim afiletif As String
        Dim ret As Integer               '合并后的结果标识
        Dim i As Integer
        Dim MainTiffName As String               '主文件名全路径
        Dim HeadTiffName As String               '前一个文件名全路径 
        Dim bFileArr() As String
        MergeFaxFiles = ""
        bFileArr = Split(bFileName, ",")
        i = 0
        ' FaxCls receives the number of entries as the total here, then n + 1 after each entry and
        ' an end call after the loop.
        FaxCls.WaitFrmStart(2, "正在转换并合并文件", UBound(bFileArr) + 1)
        Dim n As Integer
        ' First pass: GetSendFileName appends ".tif" and the next line strips it, leaving FaxPath
        ' & name. A name ending in pdf is converted beside itself, and its list entry is renamed
        ' to .tif so the second pass picks up the TIFF.
        For n = 0 To UBound(bFileArr)
            aFileName = GetSendFileName(bFileArr(n), FaxPath)
            aFileName = Left(aFileName, Len(aFileName) - 4)
            If Right(aFileName, 3) = "pdf" Then
                If PdfToTif(aFileName) = True Then
                    bFileArr(n) = Left(bFileArr(n), Len(bFileArr(n)) - 3) & "tif"
                End If
            End If
        Next n
        For n = 0 To UBound(bFileArr)
            aFileName = GetSendFileName(bFileArr(n), FaxPath)
            aFileName = Left(aFileName, Len(aFileName) - 4)
            ' For C:\fax\a_1.doc this is C:\fax\a_1tmp.tif, and MergeTifFile for n = 2 is
            ' C:\fax\a_1tmp2.tif. Each step writes a new numbered file, so a merge never reads and
            ' writes the same file.
            afiletif = Left(aFileName, Len(aFileName) - 4) & "tmp.tif"
            If n = 0 Then
                HeadTiffName = afiletif
            Else
                HeadTiffName = MergeTifFile
            End If
            MergeTifFile = Left(aFileName, Len(aFileName) - 4) & "tmp" & n & ".tif"
            ' Running merge: entry 0 is copied to tmp0, and each later entry n is appended to the
            ' previous tmp(n-1) to produce tmp n, so the last MergeTifFile holds all pages.
            If TranFileToTif(aFileName, afiletif, "", "", 0, 0) > 0 Then
                If n = 0 Then
                    FileCopy(afiletif, MergeTifFile)
                Else
                    ret = CallTiffMerge(HeadTiffName, afiletif, MergeTifFile)
                End If
            End If
            FaxCls.WaitFrmShow(2, "正在转换并合并文件", n + 1)
        Next n
        FaxCls.WaitFrmEnd()
        ' The result name is the first entry minus its last six characters; for fax_a.pdf (renamed
        ' fax_a.tif) this gives fax. The merged file is copied to FaxPath & "fax.tif". Entries
        ' shorter than six characters make Left throw.
        xmFileName = Left(bFileArr(0), Len(bFileArr(0)) - 6)
        aFileName = GetSendFileName(xmFileName, FaxPath)
        FileCopy(MergeTifFile, aFileName)
        bFileName = xmFileName & ".tif"

        Return bFileName
L0:
        Return ""
    End Function

    ''' <summary>
    ''' 描述：转换文件
    ''' </summary>
    ''' <param name="FaxSt"></param>
    ''' <returns>返回值就是传真的页数，负数表示失败。</returns>
    Public Function TranFileProc(ByVal FaxSt As FaxFileDataStruct_Fax) As Integer
        ' Returns the page count from TranFileToTif. -1 is preset and kept on every early GoTo L0
        ' exit and on any exception.
        Dim lngret As Integer
        Dim aFileName As String
        Dim aSendFileName As String
        Dim TifFile As String
        Dim aTifFile As String
        Dim aRemoteFile As String
        Dim aHeader As String
        Dim aTifBase As String
        Dim aSQL As String

        Try
            TranFileProc = -1
            aFileName = Trim(FaxSt.Fax_File)
            ' A hyphen in Fax_File routes the value to MergeFaxFiles, which splits it on commas.
            ' The sendfax row is then repointed to the merged file.
            If InStr(aFileName, "-") <> 0 Then
                aFileName = MergeFaxFiles(FaxSt.Fax_File, FaxSt.FilePath)
                If (aFileName <> "") Then
                    ' The remote name is the merged name without its extension plus "_", for
                    ' example fax.tif becomes fax_.
                    aRemoteFile = Left(aFileName, Len(aFileName) - 4) & "_"
                    ' Single quotes are doubled in every value so names containing a quote stay
                    ' inside the SQL string literals.
                    aSQL = "update sendfax set fax_file ='" & Replace(aFileName, "'", "''") & "' ,remote_file ='" & Replace(aRemoteFile, "'", "''") & "' where fax_file = '" & Replace(FaxSt.Fax_File, "'", "''") & "'"
                    DbCls.OperateBySQL(Gv.dbConn, aSQL)
                Else
                    GoTo L0
                End If
            End If
            ' A PDF is rasterised beside itself first, and aFileName switches to the .tif name so
            ' the later steps read the TIFF.
            If Right(aFileName, 3) = "pdf" Then
                aSendFileName = GetSendFileName(aFileName, FaxSt.FilePath)
                aSendFileName = Left(aSendFileName, Len(aSendFileName) - 4)
                If PdfToTif(aSendFileName) = True Then
                    aFileName = Left(aFileName, Len(aFileName) - 3) & "tif"
                Else
                    GoTo L0
                End If
            End If
            ' AddPageHead writes base.tif, so aFileName is switched to .tif to make the final
            ' conversion read the page with the cover page added.
            If Len(FaxSt.PageHead) > 0 Then
                aSendFileName = GetSendFileName(aFileName, FaxSt.FilePath)
                aSendFileName = Left(aSendFileName, Len(aSendFileName) - 4)
                AddPageHead(aSendFileName, FaxSt.PageHead)
                aFileName = Left(aFileName, Len(aFileName) - 3) & "tif"
            End If
            aTifFile = GetSendFileName(aFileName, FaxSt.FilePath)
            aTifFile = Left(aTifFile, Len(aTifFile) - 4)
            aTifBase = aTifFile
            ' This compares the first three characters of the full path. For a usual path such as
            ' C:\fax\x.doc it strips the extension and targets C:\fax\x.tif. When the source is
            ' already that .tif, TranFileToTif copies it aside first.
            If (Left(aTifBase, 3) <> "tif") And (Left(aTifBase, 3) <> "TIF") Then
                aTifBase = Left(aTifBase, Len(aTifBase) - 4)
                TifFile = aTifBase & ".tif"
            Else
                aTifBase = Left(aTifBase, Len(aTifBase) - 4)
                TifFile = aTifBase & ".tiff"
            End If
            ' Only Multi_Send below 2 gets a header. Without a Receiver the header dates from
            ' Submit_Time, otherwise from Send_Time.
            If (FaxSt.Multi_Send < 2) Then
                If FaxSt.Receiver = "" Then
                    aHeader = GetHeader(FaxSt.Sender, "", FaxSt.User_id, FaxSt.Submit_Time, FaxSt.Caller_num)
                Else
                    aHeader = GetHeader(FaxSt.Sender, FaxSt.Receiver, FaxSt.User_id, FaxSt.Send_Time, FaxSt.Caller_num)
                End If
            Else
                aHeader = ""
            End If
            ' An empty Footer also discards the header, so the page gets neither.
            If FaxSt.Footer = "" Then
                aHeader = ""
                lngret = TranFileToTif(aTifFile, TifFile, aHeader, "", 0, 0)
            Else
                lngret = TranFileToTif(aTifFile, TifFile, aHeader, FaxSt.Footer, 0, 0)
            End If
            FaxCls.TesDebug("TRANFILE " & aTifFile & "  " & TifFile & " " & FaxSt.Sender & " " & FaxSt.Receiver & "   PAGE= " & lngret)
            TranFileProc = lngret
            Exit Function
        Catch x As Exception
            TranFileProc = -1
        End Try
L0:
    End Function

    Public Function GetRrecFileName(ByVal FileName, ByVal rectime)
        ' Receive files live under SysFilePath\recv; rectime does not affect the result.
        Return Gv.SysFilePath & "\recv\" & FileName & ".tif"
    End Function

    ''' <summary>
    ''' Date parts are concatenated without padding. For 2004-09-29 08:05:03 the suffix is
    ''' 2004929853. The string is parsed with the current culture's date rules.
    ''' </summary>
    Public Function CreateRrecFileName(ByVal FileName As String, ByRef rectime As String) As String
        Dim aRtiffFile As String

        aRtiffFile = Gv.SysFilePath & "\recv\" & FileName & Year(rectime) & Month(rectime) & DateAndTime.Day(rectime) & Hour(rectime) & Minute(rectime) & Second(rectime) & ".tif"
        rectime = FileName & Year(rectime) & Month(rectime) & DateAndTime.Day(rectime) & Hour(rectime) & Minute(rectime) & Second(rectime) & ".tif"
        Return aRtiffFile
    End Function

    ''' <summary>
    ''' 功能：获取tiff文件的文件名,叠加后的tiff文件名
    ''' 
    ''' </summary>
    ''' <param name="FileName">传真文件的文件名:不带tif后缀,如: 20040929aaaa_1_001.tif</param>
    ''' <returns>函数返回: 20040929aaaa_1.tif</returns>
    ''' <remarks></remarks>
    Public Function getfaxFileMName(ByVal FileName As String) As String
        ' On Error GoTo L0
        Dim AfileArr() As String

        getfaxFileMName = ""
        AfileArr = Split(FileName, ",")
        ' Only the first comma-separated entry matters. Its last six characters are dropped, so an
        ' entry shorter than six characters makes Left throw.
        FileName = Left(AfileArr(0), Len(AfileArr(0)) - 6)
        getfaxFileMName = FileName & ".tif"


        Exit Function
L0:
        Return ""
    End Function

#End Region
#Region "传真文件转换_start"

    ''' <summary>
    ''' 描述：将文件转换为tif格式
    ''' </summary>
    ''' <param name="FileName">要转换的文件的全路径</param>
    ''' <param name="TifFile">目标tif文件的全路径（在Win2k下，必须保证传入的tif文件位置以及合并后的文件名与源文件的文件名不同）</param>
    ''' <param name="Header">tif文件的标题</param>
    ''' <param name="Footer">tif文件的标尾</param>
    ''' <returns>返回：0:失败。 > 0 成功。  值表示tif文件的页数</returns>
    Public Function TranFileToTif(ByVal FileName As String, ByVal TifFile As String, ByVal Header As String, ByVal Footer As String, Optional ByVal aColor As Integer = 0, Optional ByVal aLight As Integer = 0) As Long


        ' Returns the page count of TifFile, or -1 on any failure, so callers test for a result
        ' above 0. An exception returns -1 without calling CallCleanAgent.
        Dim lngret As Integer
        Dim lngTiffPages As Integer
        Dim lngGetTiffPages As Integer
        Dim aFunName As String = "TranFileToTif"

        Try
            lngTiffPages = 0
            ' Any non-empty header is prefixed with five dashes before it is handed to the agent.
            If Len(Header) > 0 Then Header = "-----" & Header
            lngret = CallInitAgent()
            lngret = CallSetPageHeader(Header)
            lngret = CallSetPageFooter(Footer)
            ' Converting a .tif onto itself is avoided: the source is copied to the same path plus
            ' "f" (x.tif becomes x.tiff) and that copy is converted. The comparison is
            ' case-sensitive, so Tif or a differently cased path skips this.
            If FileName = TifFile And (Right(FileName, 3) = "tif" Or Right(FileName, 3) = "TIF") Then
                FileName = FileName & "f"
                FileCopy(TifFile, FileName)
            End If
            ' Only a ConvertDoc result of 0 counts as success; the page count is then read from
            ' the written TIFF.
            lngret = CallConvertDoc(FileName, TifFile)
            If lngret = 0 Then
                lngGetTiffPages = CallGetTiffPageCount(TifFile)
                If lngGetTiffPages < 0 Then
                    lngTiffPages = -1
                Else
                    lngTiffPages = lngGetTiffPages
                End If
            Else
                lngTiffPages = -1
            End If

            ' The agent is cleaned up after every completed attempt, whether it succeeded or
            ' failed, before the result is returned.
            lngret = CallCleanAgent()
            Return lngTiffPages

        Catch x As Exception

        End Try
        Return -1
    End Function

    ''' <summary>
    ''' 功能：获取文件的排队文件名，包括斜线和点：最短的排队文件名前加全路径，加任务特征，后缀的文件名
    ''' </summary>
    ''' <param name="FileName">最短的排队文件名 03AB_99.dat</param>
    ''' <param name="faxDir">全路径 c:\winnt</param>
    ''' <returns>返回c:\winnt\03AB_99.tif</returns>
    ''' <remarks></remarks>
    Public Function GetSendFileName(ByVal FileName As String, ByVal faxDir As String) As String
        Try
            ' Plain concatenation: faxDir must end with a backslash, and ".tif" is appended after
            ' any existing extension. For example, c:\winnt\ and a.dat give c:\winnt\a.dat.tif.
            ' Callers strip the last four characters to get back the source path.
            GetSendFileName = faxDir & FileName & ".tif"
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "客户端对于word/pdf 处理_start"

    ''' <summary>
    ''' 终止winword进程。
    ''' </summary>
    ''' <remarks></remarks>

    Public Sub KillWord()
        ' Ends only Word processes that have no main window handle (0), leaving any Word with a
        ' visible window running. A process that cannot be killed is skipped silently.
        Dim pCurrentProcess As Process
        Dim pProcess() As Process
        Dim i As Integer

        pCurrentProcess = Process.GetCurrentProcess()
        pProcess = Process.GetProcessesByName("winword")
        For i = 0 To UBound(pProcess)
            If pProcess(i).MainWindowHandle.ToInt32() = 0 Then
                Try
                    pProcess(i).Kill()
                Catch
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' 描述：把文本文件转化为WORD文档.
    ''' </summary>
    ''' <param name="aFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '功能：把文本文件转化为WORD文档.
    Public Function TxtToDoc(ByVal aFile As String) As Boolean
        ' Drives Word through the late-bound Word.Basic COM object: each line of the text file is
        ' inserted with CRLF, and the document is saved beside it with its last three characters
        ' replaced by doc.
        Dim aStr As String
        ' On Error GoTo L0
        Dim aBool As Boolean = False
        Dim obj As Object
        obj = CreateObject("Word.Basic")
        obj.FileNewDefault()
        'aFile为传真的格式文件

        FileOpen(1, aFile, OpenMode.Input)
        ' File number 1 is fixed, so no other code may hold #1 open while this runs. Exceptions
        ' are not caught and propagate to the caller.
        While Not EOF(1)
            aStr = LineInput(1)
            obj.Insert(aStr & vbCrLf)
        End While
        FileClose(1)
        aFile = Left(aFile, Len(aFile) - 3) + "doc"
        obj.FileSaveAs(aFile)
        obj.FileClose()
        obj = Nothing
        Return True
L0:
        obj.FileClose()
        obj = Nothing
        Return aBool

    End Function

    ''' <summary>
    ''' 描述：把PDF文件转化为TIF文件
    ''' </summary>
    ''' <param name="aFile">文件名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PdfToTif(ByVal aFile As String) As Boolean
        ' aFile needs a three-character extension, because the output replaces it: C:\fax\x.pdf
        ' becomes C:\fax\x.tif.
        Dim strOutputImage As String
        Dim RetVal As Long
        Dim blnPdfRetTif As Boolean
        Try
            blnPdfRetTif = False
            strOutputImage = Left(aFile, Len(aFile) - 3) + "tif"
            Dim strRegcode As String = "YOUR_PDF2IMAGE_REGCODE"
            Call PDFToImageSetCode(strRegcode)
            'Convert a PDF document(in single-page mode). If strUsername 
            'and/or strPassword are empty string (i.e. ""), then the
            'password call back function will be called (a default 
            'call back function will be called unless you explicitly
            'assign your own).
            RetVal = ConvertPDFToImage(aFile, strOutputImage, "", "", _
                200, 200, 1, CompressionType.COMPRESSION_CCITTFAX4, 70, False, True, -1, -1)
            ' True only for a converter result of 0; any other code or an exception gives False.
            If RetVal = 0 Then
                blnPdfRetTif = True
                GoTo L0
            End If
            blnPdfRetTif = False
        Catch ex As Exception
            blnPdfRetTif = False
        End Try
L0:
        Return (blnPdfRetTif)
    End Function

#End Region

#Region "客户端判断WINWORD.exe 是否启动_start"
    '功能：客户端判断 winword.exe是否启动.
    Public Function FindProcess(ByVal pName As String) As Boolean
        ' pName is the process name without .exe, for example "winword". The result is False when
        ' no process matches or when enumeration throws.
        Dim ps() As Process
        Try

            ps = System.Diagnostics.Process.GetProcessesByName(pName)
            If ps.Length > 0 Then
                Return True
            End If
        Catch ex As Exception
        End Try
        FindProcess = False
    End Function

#End Region

#Region "文件的FileList_start"
    ''' <summary>
    ''' 获取文件的大小
    ''' </summary>
    ''' <param name="file"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFileSize(ByVal file As String) As Double
        ' Reads the whole file into memory just to count its bytes, so the result equals the file
        ' length. A missing file throws.
        Dim bytes() As Byte = System.IO.File.ReadAllBytes(file)
        GetFileSize = bytes.Length
    End Function

#End Region
End Class
