' Asks the user to confirm, then removes every row of the Dress table through a Jet OLE DB
' connection. Afterwards it passes each of nine Dress date columns to UpdateCountDownCalendar and
' calls DisplayData to refresh the form.
Option Explicit On 

Imports System
Imports System.Data.oledb

Partial Public Class frmDress
    Inherits System.Windows.Forms.Form

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ''Deleting multi data entry - ask for confirmation
        If MessageBox.Show("Are you sure you wish to delete this entry?" + vbNewLine + "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' Created up front so the Finally block can dispose a command even if Open throws before
        ' the query command replaces it.
        Dim rsResults As New OleDbCommand
        Dim cnDatabase
        'Open connection to the database
        cnDatabase = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim strQuery As String
        ' With no WHERE clause this deletes all rows, not just the entry shown.
        strQuery = "DELETE * FROM Dress"
        ' If Open or ExecuteNonQuery throws, Finally still closes the connection, but the calendar
        ' and display updates below are skipped.
        Try
            cnDatabase.Open()
            rsResults = New OleDbCommand(strQuery, cnDatabase)
            rsResults.ExecuteNonQuery()
        Finally
            'Close the connection to the database.
            cnDatabase.Close()
            rsResults.Dispose()
        End Try
        ' Called once for each Dress date column with empty strings and zero, only after the rows
        ' are gone.
        Call UpdateCountDownCalendar("", "AUTO", "Dress.OrdDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.OrdDat2", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.FitDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.FitDat2", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.AltDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.AltFitDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.AltDat2", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.AltFitDat2", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Dress.DelDat", "", 0)
        ' Runs last, so the form reloads after the delete.
        Call DisplayData()
    End Sub

End Class
