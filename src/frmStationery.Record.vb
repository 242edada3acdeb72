' Puts the stationery panel into edit mode and handles the cancel and delete buttons. Update
' enables the panel's input controls and swaps which buttons show. Cancel and Delete both finish
' by calling DisplayData; Delete first removes the Stationery rows and updates four countdown
' calendar entries.
Imports System.Data.OleDb

Partial Public Class frmStationery
    Inherits System.Windows.Forms.Form

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctlControl As Control

        ' Buttons inside the panel are disabled here. Save and Cancel are re-enabled afterwards,
        ' so they stay usable even if they sit in the panel.
        For Each ctlControl In pnlToDoItem.Controls
            If TypeOf (ctlControl) Is TextBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf (ctlControl) Is ComboBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf (ctlControl) Is CheckBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf (ctlControl) Is DateTimePicker Then
                ctlControl.Enabled = True
            End If
            If TypeOf (ctlControl) Is Button Then
                ctlControl.Enabled = False
            End If
        Next ctlControl

        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing is written; edits are dropped by calling DisplayData.
        DisplayData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmd As New OleDbCommand
        Dim strSQL As String
        Dim objCon As Object

        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", "PrireVel Wedding Planner", _
              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'open the database connection
        objCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' With no WHERE clause, every Stationery row is deleted, not only the one shown.
        strSQL = "DELETE * FROM Stationery"

        'delete all rows
        objCon.Open()
        ' Finally closes the connection even if the delete throws. The exception still escapes, so
        ' the calendar updates and DisplayData are skipped.
        Try
            cmd = New OleDbCommand(strSQL, objCon)
            cmd.ExecuteNonQuery()
        Finally
            objCon.Close()
        End Try

        ' Each of the four Stationery keys is passed empty strings and zero, only after the delete
        ' succeeds.
        UpdateCountDownCalendar("", "AUTO", "Stationery.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Stationery.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Stationery.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Stationery.DelDat", "", 0)
        DisplayData()
    End Sub
End Class
