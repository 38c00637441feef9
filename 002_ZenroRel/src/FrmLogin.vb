Imports System.Data.OleDb

Public Class FrmLogin


    ''' <summary>
    ''' Login takes one of two paths depending on Gv.CanServer. Online, the credentials go to
    ''' FaxXml.GetUserInfo and the user's fax tables are loaded. Offline, they are compared with the
    ''' values saved by an earlier online login. On either path, success sets Gv.UserId and
    ''' Gv.Passwd and closes the form; failure shows a message and keeps the form open.
    ''' </summary>
    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd.Click
        If Gv.CanServer Then

            If FaxXml.GetUserInfo(txtuser_id.Text, txtpasswd.Text) Then
                ' These values are written only when remember is checked, and leaving it unchecked
                ' keeps whatever was saved before. The fax number, area and extension come from
                ' UserInfo and sUserinfo, which are read right after GetUserInfo succeeds.
                If CheckSave.Checked Then
                    FaxCls.SavePara("user_id", txtuser_id.Text)
                    FaxCls.SavePara("line_num", UserInfo.FaxNum)
                    FaxCls.SavePara("areaid", sUserinfo.areaid)
                    FaxCls.SavePara("Extension", sUserinfo.Extension)
                End If
                If CheckSavePwd.Checked Then
                    FaxCls.SavePara("passwd", txtpasswd.Text)
                Else
                    ' Saving an empty password matters because the offline path rejects an empty
                    ' saved password, so unchecking this box turns off offline login until a
                    ' password is saved again online.
                    FaxCls.SavePara("passwd", "")
                End If
                Gv.UserId = txtuser_id.Text
                Gv.Passwd = txtpasswd.Text

                ' Each single quote is doubled so the id stays inside the SQL string literal; for
                ' example O'Neil becomes O''Neil. Both data sets hold only this user's rows.
                Gv.aSendFax = DbCls.GetDataSetbySql(Gv.dbConn, "sendfax", "select * from sendfax where user_id='" & Gv.UserId.Replace("'", "''") & "'")
                Gv.aRecvFax = DbCls.GetDataSetbySql(Gv.dbConn, "recvfax", "select * from recvfax where user_id='" & Gv.UserId.Replace("'", "''") & "'")

                ' Only the flag is stored here; FrmLogin_Load reads it back to set the box on the
                ' next start.
                If CheckAuto.Checked Then
                    FaxCls.SavePara("autologin", "1")
                Else
                    FaxCls.SavePara("autologin", "0")
                End If
                ' Autorun registration and its saved flag change together, so the box shown at the
                ' next load matches what FaxXml was asked to do.
                If CheckAutoRun.Checked Then
                    FaxXml.OpenAutoRun()
                    FaxCls.SavePara("autorun", "1")
                Else
                    FaxXml.DelAutoRun()
                    FaxCls.SavePara("autorun", "0")
                End If
                Me.Close()
            Else
                MessageBox.Show("用户名或密码不正确！", _
                    MSGBOXTITLE, MessageBoxButtons.OK)
            End If
        Else
            ' Offline check, compared against the saved user id, with no call to the server.
            If FaxCls.GetPara("user_id") <> txtuser_id.Text Then
                MessageBox.Show("用户名不正确！", _
                    MSGBOXTITLE, MessageBoxButtons.OK)
            ElseIf FaxCls.GetPara("passwd").Length = 0 OrElse FaxCls.GetPara("passwd") <> txtpasswd.Text Then
                ' Shown when the saved password is empty or differs from the typed one, so offline
                ' login needs a password saved during an earlier online login.
                MessageBox.Show("密码不正确！", _
                    MSGBOXTITLE, MessageBoxButtons.OK)
            Else
                Gv.UserId = txtuser_id.Text
                Gv.Passwd = txtpasswd.Text
                Me.Close()
            End If
            
        End If
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clears both fields but leaves the saved parameters and check boxes unchanged.
        txtuser_id.Text = ""
        txtpasswd.Text = ""
    End Sub

    Private Sub txtuser_id_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtuser_id.TextChanged

    End Sub

    Private Sub FrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)

        txtuser_id.Text = FaxCls.GetPara("user_id")
        Dim auto, autorun As String
        Dim user_id As String
        Dim passwd As String
        ' The user id and the remember box are set from the same saved value, so a non-empty saved
        ' id always shows remember as checked.
        user_id = FaxCls.GetPara("user_id")
        If user_id.Length > 0 Then
            CheckSave.Checked = True
            txtuser_id.Text = user_id
        Else
            CheckSave.Checked = False
            txtuser_id.Text = ""
        End If
        ' An empty saved password leaves the remember-password box unchecked; this matches how
        ' cmd_Click saves an empty string when that box is cleared.
        passwd = FaxCls.GetPara("passwd")
        If passwd.Length > 0 Then
            CheckSavePwd.Checked = True
            txtpasswd.Text = passwd
        Else
            CheckSavePwd.Checked = False
            txtpasswd.Text = ""
        End If
        auto = FaxCls.GetPara("autologin")
        ' Only the exact string "1" checks the box; an empty or any other saved value leaves it
        ' unchecked.
        If auto = "1" Then
            CheckAuto.Checked = True
        Else
            CheckAuto.Checked = False
        End If
        autorun = FaxCls.GetPara("autorun")
        If autorun = "1" Then
            CheckAutoRun.Checked = True
        Else
            CheckAutoRun.Checked = False
        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub CheckSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSave.CheckedChanged

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Shell("explorer http://www.vendor.example")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' LinkData holds whatever was attached to the clicked link, and Process.Start opens it
        ' through the shell's file or protocol association.
        Dim target As String = e.Link.LinkData
        System.Diagnostics.Process.Start(target)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim target As String = e.Link.LinkData
        System.Diagnostics.Process.Start(target)
    End Sub
    Private Sub CheckAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAuto.CheckedChanged
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://manage.vendor.example/net/userreg/reg.aspx")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/forget.html")
    End Sub

    Private Sub Label3_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseClick
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        System.Diagnostics.Process.Start("http://manage.vendor.example/net/userreg/reg.aspx")
    End Sub

    Private Sub txtpasswd_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpasswd.KeyUp
        ' Pressing Enter in the password box runs the same login as the button, through
        ' PerformClick.
        If e.KeyValue = Keys.Enter Then
            cmd.PerformClick()
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/forget.html")
    End Sub
End Class
