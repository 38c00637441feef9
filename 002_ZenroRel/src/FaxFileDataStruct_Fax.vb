''' <summary>
''' Structure, so assignment copies every field; unset strings stay Nothing.
''' </summary>
Public Structure FaxFileDataStruct_Fax
    Public Fax_File As String       '*.sdf
    Public User_id As String        '用户id
    Public Caller_num As String     '主叫号码
    Public fax_num As String        '被叫（客户）号
    Public Submit_Time As String    '提交时间
    Public Send_Time As String      '接线时间
    Public Sender As String         '发送人
    Public Receiver As String       '接收人
    Public Footer As String         '页脚文字
    Public PageHead As String       '页头文字
    ''' <summary>
    ''' Includes the file name, not just the folder.
    ''' </summary>
    Public FilePath As String       '文件路径，带文件名
    Public Multi_Send As Integer    '群发标记
End Structure
