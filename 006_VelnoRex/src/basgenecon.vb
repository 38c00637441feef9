' Holds the program's shared state and common definitions. It creates shared instances of the
' Modbus command handlers, the error handler, clsgecls and the frmHy100Comm form. It also defines
' the message-box title, the three refresh-mode codes, the date and number format strings, and two
' combo-box item classes. Each item class pairs display text with one or two integer IDs. HyCfgD
' holds the serial-port and protocol settings that the rest of the program reads and writes.
Option Strict Off
Option Explicit On

Public Module basgenecon

    '上下位机通讯命令处理的类
    Public ModBusCls As New clsModbusCls
    ''' <summary>
    ''' Each handler is created once, when the module is first used, and every caller shares that
    ''' one instance.
    ''' </summary>
    Public ModBusHY As New clsModbusHY
    Public ModBusYN As New clsModbusYN
    Public ErrCls As New clsErrorCls
    '本模块为数据合法性检查，数据类型定义，各种数学处理函数的定义集中处
    '理的地方
    '变量定义的集中处理点

    '消息框的标题
    Public Const MSGBOXTITLE As String = "HY100CFG测试程序"

    '以下为核实数据的方式
    '数据加载
    Public Const REFRESHMODE_LOAD As Integer = 1
    '数据刷新（从下位机）
    Public Const REFRESHMODE_REFRESH As Integer = 2
    '数据保存
    Public Const REFRESHMODE_SAVE As Integer = 3

#Region "通用的日期变量格式"
    '系统中常用的日期格式为以下几种形式：
    '以下为绝对时刻类
    Public Const DATETIME_STRING As String = "yyyy-MM-dd HH:mm:ss"
    Public Const DATETIME_yMdHm_STRING As String = "yyyy-MM-dd HH:mm"
    Public Const DATETIME_dHms_STRING As String = "dd HH:mm:ss"
    Public Const DATETIME_MdHm_STRING As String = "MM-dd HH:mm"
    Public Const DATETIME_dHm_STRING As String = "dd HH:mm"
    Public Const DATE_STRING As String = "yyyy-MM-dd"
    Public Const DATE_yM_STRING As String = "yyyy-MM"
    Public Const TIME_STRING As String = "HH:mm:ss"
    Public Const TIME_Hm_STRING As String = "HH:mm"
    '* 以下为判断文件是否属于当前年的。
    Public Const YMDHSTRING As String = "yyyyMMddHH"

    ''' <summary>
    ''' Written in the DATETIME_STRING pattern, so it can be parsed with that format.
    ''' </summary>
    Public Const DEFAULT_DATETIME As String = "2000-01-01 00:00:00"
#End Region

#Region "常用数据格式"
    ''' <summary>
    ''' The format has no digit before the point, so 3.14159 gives "3.14" but 0.5 gives ".50" with
    ''' no leading zero.
    ''' </summary>
    Public Const FLOATDATAFORMATSTRING_2 As String = ".00"
    Public Const FLOATDATAFORMATSTRING_4 As String = ".0000"
#End Region

#Region "下拉列表框中使用的结构"
    '带ID的下拉列表的元素，ID为整数
    Public Class MyItemInt
        ''' <summary>
        ''' Protected rather than Private, so derived item classes can reach the text and ID
        ''' directly.
        ''' </summary>
        Protected m_sText As String
        Protected m_nID As Integer

        Public Sub New(ByVal Text As String, ByVal ID As Integer)
            m_sText = Text
            m_nID = ID
        End Sub

        ''' <summary>
        ''' A ComboBox shows an item through ToString, so the list displays only the text while the
        ''' ID travels with the item.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_sText
        End Function

        Public Property Text() As String
            Get
                Return m_sText
            End Get
            Set(ByVal value As String)
                m_sText = value
            End Set
        End Property

        Public Property ID() As Integer
            Get
                Return m_nID
            End Get
            Set(ByVal value As Integer)
                m_nID = value
            End Set
        End Property
    End Class

    '带ID的下拉列表的元素，ID为两个整数
    Public Class MyItemInt2
        Protected m_sText As String
        Protected m_nID1 As Integer
        Protected m_nID2 As Integer

        Public Sub New(ByVal Text As String, ByVal ID1 As Integer, ByVal ID2 As Integer)
            m_sText = Text
            m_nID1 = ID1
            m_nID2 = ID2
        End Sub

        ''' <summary>
        ''' Returns only the text, so two items with the same text but different IDs look alike in
        ''' the list.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_sText
        End Function

        Public Overloads Function Equals(ByVal obj As Object) As Boolean
            ' CType throws InvalidCastException when obj is of another type; a Nothing argument
            ' casts to Nothing and returns False below.
            Dim obj2 As MyItemInt2 = CType(obj, MyItemInt2)

            If obj2 Is Nothing Then
                Return (False)
            End If

            ' Two items are equal only when the text and both IDs all match.
            If obj2.m_sText <> Me.m_sText Then
                Return (False)
            End If

            If obj2.m_nID1 <> Me.m_nID1 Then
                Return (False)
            End If

            If obj2.m_nID2 <> Me.m_nID2 Then
                Return (False)
            End If

            Return (True)
        End Function

        Public Property Text() As String
            Get
                Return m_sText
            End Get
            Set(ByVal value As String)
                m_sText = value
            End Set
        End Property

        Public Property ID1() As Integer
            Get
                Return m_nID1
            End Get
            Set(ByVal value As Integer)
                m_nID1 = value
            End Set
        End Property

        Public Property ID2() As Integer
            Get
                Return m_nID2
            End Get
            Set(ByVal value As Integer)
                m_nID2 = value
            End Set
        End Property
    End Class


#End Region

#Region "本程序算子中通用的变量格式的定义"
    Public geCls As New clsgecls
    ''' <summary>
    ''' The form is created together with the module, so every reference to Hy100Comm reaches the
    ''' same form object.
    ''' </summary>
    Public Hy100Comm As New frmHy100Comm

    ''' <summary>
    ''' HyCfgDataStruct is a value type, so assigning HyCfgD to a local variable copies it. Changes
    ''' to that copy do not reach the shared settings unless it is assigned back.
    ''' </summary>
    Public HyCfgD As HyCfgDataStruct
    Public Structure HyCfgDataStruct
        Public ComboCommPort As Short            'EXE通讯的串口号
        Public ComboCommSpeed As Short           'EXE通讯的波特率
        Public DDCModbusFlag As Boolean         '是否为modbus协议
        Public DDCHilonFlag As Boolean          '是否为Hilon协议
        Public DDCHardNo As Short                '上位的设备号
        Public DDCNoReal As Short                '下位机测点数据
        Public TimeWaitStart As Integer         '启动程序开始时的等待时间
        Public DataGetStr As String             '单线程的获取数据的缓冲区
        Public SingleStart As Boolean           '是否单线程
    End Structure

#End Region
End Module
