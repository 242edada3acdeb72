Imports System.Data.OleDb

''' <summary>
''' The reminder that the main menu pops up, modally, for each reminder due today or overdue. The
''' menu sets glReminderID, gsReminderTxt and gsReminderDueDate before it opens this.
''' </summary>
Public Class frmDingDong

    Private Sub frmDingDong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDueDate.Text = "Due on " & gsReminderDueDate
        txtReminder.Text = gsReminderTxt

        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is Label Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' "Don't show this reminder again" clears the same Start flag that frmReminders' "Don't
        ' show on startup" box stores, so the menu no longer picks the reminder up.
        If chkDontShow.Checked = True Then
            Dim cmd As OleDbCommand
            Dim con As OleDbConnection
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cmd = New OleDbCommand("UPDATE Remind SET Start = 'N' WHERE ID = ?", con)
            cmd.Parameters.AddWithValue("@ID", glReminderID)
            con.Open()
            cmd.ExecuteNonQuery()
            con.Close()
        End If

        Me.Close()
    End Sub

End Class
