' Loads and saves sendfax rows through OLE DB adapters built from Gv.dbConn, with one SQL select
' statement defining what is read and written back.
Imports System.Data.OleDb

Public Class OpDbCls

    Sub FillTable(ByVal tbl As zenrorelDataSet.sendfaxDataTable, ByVal sql As String)
        ' Clearing first replaces the rows instead of merging them.
        tbl.Clear()
        Dim adp As New OleDbDataAdapter(sql, Gv.dbConn)
        adp.Fill(tbl)
    End Sub

    Sub save(ByVal tbl As zenrorelDataSet.sendfaxDataTable, ByVal sql As String)
        Dim adp As New OleDbDataAdapter(sql, Gv.dbConn)
        ' The generated commands need the select to return the table's key columns.
        Dim cb As New OleDbCommandBuilder(adp)
        adp.InsertCommand = cb.GetInsertCommand()
        adp.UpdateCommand = cb.GetUpdateCommand()
        adp.Update(tbl)
    End Sub


End Class
