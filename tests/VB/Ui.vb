Imports System.Reflection

''' <summary>
''' What the VB tests do to the program's forms as a user would: find a control by its name, answer the
''' message boxes the code shows, point the client at a service.
''' </summary>
Public Module Ui
    ''' <summary>A control or tool strip item of a form by its name.</summary>
    Public Function Ctl(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(frm)
    End Function

    ''' <summary>The fax files (the items' tags) that the main window's list shows, each followed by ";".</summary>
    Public Function ListTags(ByVal f As ZenroRel.frmMDIMain) As String
        Return String.Concat(CType(Ctl(f, "listView1"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Tag.ToString & ";"))
    End Function

    ''' <summary>The client's service URL (My.Settings), as ZenroRel.exe.config sets it.</summary>
    Public Sub UseService(ByVal url As String)
        Dim settings As System.Configuration.ApplicationSettingsBase = Type.GetType("ZenroRel.My.MySettings, ZenroRel").GetProperty("Default").GetValue(Nothing)
        settings("ZenroRel_YtFaxWebService_Service_YtFaxClientService") = url
    End Sub
End Module

''' <summary>
''' While it lives, every message box is answered with its Yes (or OK) button and its text kept, and
''' a dialog it is told of is handed to what the test does with it.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Dialogs As New Dictionary(Of Type, Action(Of Form))
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    Public Sub New()
        Answerer.Start()
    End Sub

    ''' <summary>
    ''' The next form of type T that shows (a dialog the code opens with ShowDialog) is handed to the
    ''' action and then closed, outside this timer's tick so that the dialogs and boxes the action
    ''' opens are answered too; what the action throws is kept in Texts.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal action As Action(Of T))
        Dialogs(GetType(T)) = Sub(f As Form)
                                  Try
                                      action(f)
                                  Catch ex As Exception
                                      Texts.Add(ex.ToString)
                                  End Try
                                  If Not f.IsDisposed Then f.Close()
                              End Sub
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.Visible AndAlso Dialogs.ContainsKey(f.GetType) Then
                f.BeginInvoke(Dialogs(f.GetType), f)
                Dialogs.Remove(f.GetType)
            End If
            If f.GetType.Name <> "MessageBoxForm" Then Continue For
            Texts.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
            Dim answer As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes" Or b.Text = "OK")
            If answer Is Nothing Then f.Close() Else answer.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Dispose()
    End Sub
End Class
