''' <summary>
''' Saves the text box contents as the description of the selected fax, choosing the received or
''' sent fax table from SRec.SelType, then refreshes the main window's node and list for that table.
''' The form closes after a success, a failure or an exception, each with a message.
''' </summary>
Public Class FrmRecvDes
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strSQL As String, ex As Exception
        Try
            strSQL = ""
            ' Single quotes are doubled so that the text and the file name stay inside their SQL
            ' string literals.
            If SRec.SelType = "recv" Then
                strSQL = "update recvfax set [DESCRIBE]='" & Replace(Me.TextBox1.Text, "'", "''") & "' where [fax_file] ='" & Replace(SRec.SelFaxFile, "'", "''") & "'"
            ElseIf SRec.SelType = "send" Then
                ' The sent table names its column DESCRIBES, not DESCRIBE.
                strSQL = "update sendfax set DESCRIBES='" & Replace(Me.TextBox1.Text, "'", "''") & "' where [fax_file] ='" & Replace(SRec.SelFaxFile, "'", "''") & "'"

            End If

            If DbCls.OperateBySQL(Gv.dbConn, strSQL) Then
                MessageBox.Show("备注增加成功 ！", MSGBOXTITLE, MessageBoxButtons.OK)

                ' The refresh is given the same table name that was just updated.
                If SRec.SelType = "recv" Then
                    frmMDIMain.RefNodeAndList("recvfax")
                ElseIf SRec.SelType = "send" Then
                    frmMDIMain.RefNodeAndList("sendfax")
                End If

                Me.Close()
            Else
                MessageBox.Show("备注增加失败 ！", MSGBOXTITLE, MessageBoxButtons.OK)
                Me.Close()
            End If

        Catch ex
            MessageBox.Show("备注增加失败 ！", MSGBOXTITLE, MessageBoxButtons.OK)
            Me.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmRecvDes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
    End Sub
End Class
