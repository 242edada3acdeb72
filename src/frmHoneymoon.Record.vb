' Edits a single honeymoon record kept in the Honeymoon table, plus the to-do calendar entries
' derived from its dates. Save checks that a supplier is chosen and turns each ticked date picker
' into short date text. It then replaces the whole table with one new row inside a transaction,
' sends six of the dates to UpdateCountDownCalendar and reloads the form through DisplayData.
' Update unlocks the inputs for editing, Cancel reloads, and Delete empties the table and clears
' the same calendar keys. The Suppliers and Costs buttons hand control to other forms through
' shared globals and hide this one.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmHoneymoon
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty selection also stops the save here, because VB compares a SelectedValue of
        ' Nothing with 0 as equal.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        Dim cmd As New OleDb.OleDbCommand
        ' A new connection is built from gsDBFile on every save. Because it is declared As Object,
        ' the calls on it are late-bound.
        Dim con As Object = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<db-password>;")
        Dim sSQL As String
        Dim sDepDat As String
        Dim sRetDat As String
        Dim sSupBkCon As String
        Dim sOutDepDat As String
        Dim sInDepDat As String
        Dim sOrdDat As String
        Dim sVacDat As String
        Dim sVacDat2 As String
        Dim sVisa As String

        ' The visa choice is stored as the text "Y" or "N", not as a boolean.
        If chkVisa.Checked = True Then
            sVisa = "Y"
        Else
            sVisa = "N"
        End If

        ' Every optional date follows the same rule: the picker's value is used only when its
        ' checkbox is ticked, and otherwise an empty string is stored and passed on to the
        ' calendar.
        If chkDepDat.Checked = True Then
            ' Keeps only the short date text, which drops the time part whatever the length of
            ' the culture's date format.
            sDepDat = datDepDat.Value.ToShortDateString()

        Else
            sDepDat = ""
        End If

        If chkRetDat.Checked = True Then
            sRetDat = datRetDat.Value.ToShortDateString()

        Else
            sRetDat = ""
        End If

        If chkOutDepDat.Checked = True Then
            sOutDepDat = datOutDepDat.Value.ToShortDateString()

        Else
            sOutDepDat = ""
        End If

        If chkInDepDat.Checked = True Then
            sInDepDat = datInDepDat.Value.ToShortDateString()

        Else
            sInDepDat = ""
        End If

        If chkBkCon.Checked = True Then
            sSupBkCon = datBkCon.Value.ToShortDateString()

        Else
            sSupBkCon = ""
        End If

        If chkOrdDat.Checked = True Then
            sOrdDat = datOrdDat.Value.ToShortDateString()

        Else
            sOrdDat = ""
        End If

        If chkVacDat.Checked = True Then
            sVacDat = datVacDat.Value.ToShortDateString()

        Else
            sVacDat = ""
        End If

        If chkVacDat2.Checked = True Then
            sVacDat2 = datVacDat2.Value.ToShortDateString()

        Else
            sVacDat2 = ""
        End If


        'Clean out table
        sSQL = "DELETE * FROM Honeymoon"
        ' Deleting every row and then inserting one keeps the table at a single record. Both steps
        ' share the transaction, so if the insert fails the rollback brings back the record that
        ' was deleted.
        con.Open()
        Dim tx As OleDb.OleDbTransaction = con.BeginTransaction()
        Try
        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Transaction = tx
        cmd.ExecuteNonQuery()

        'Insert new record
        sSQL = "INSERT INTO Honeymoon (SupID, Dest, DepDat, RetDat, BkRef, Visa, VisaDet, WhatVac, CurReq, Ins, InsPolNum, OutFltNum, OutAirline, OutAirport, OutTerm, OutDepDat, OutDepTime, InFltNum, InAirline, InAirport, InTerm, InDepDat, InDepTime, HoneyNotes, BkCon, OrdDat, VacDat, VacDat2) "
        ' OleDb binds "?" placeholders by position and ignores the parameter names. The 28
        ' AddWithValue calls below must stay in the same order as the 28 listed columns.
        sSQL = sSQL & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Transaction = tx
        ' SelectedValue has already been checked to be non-zero, so a supplier id is always
        ' written.
        cmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        cmd.Parameters.AddWithValue("@Dest", txtDest.Text)
        cmd.Parameters.AddWithValue("@DepDat", sDepDat)
        cmd.Parameters.AddWithValue("@RetDat", sRetDat)
        cmd.Parameters.AddWithValue("@BkRef", txtBkRef.Text)
        cmd.Parameters.AddWithValue("@Visa", sVisa)
        cmd.Parameters.AddWithValue("@VisaDet", txtVisaDet.Text)
        cmd.Parameters.AddWithValue("@WhatVac", txtWhatVac.Text)
        cmd.Parameters.AddWithValue("@CurReq", txtCurReq.Text)
        cmd.Parameters.AddWithValue("@Ins", txtIns.Text)
        cmd.Parameters.AddWithValue("@InsPolNum", txtInsPolNum.Text)
        cmd.Parameters.AddWithValue("@OutFltNum", txtOutFltNum.Text)
        cmd.Parameters.AddWithValue("@OutAirline", txtOutAirline.Text)
        cmd.Parameters.AddWithValue("@OutAirport", txtOutAirport.Text)
        cmd.Parameters.AddWithValue("@OutTerm", txtOutTerm.Text)
        cmd.Parameters.AddWithValue("@OutDepDat", sOutDepDat)
        ' The time fields are saved as raw textbox text, with no parsing.
        cmd.Parameters.AddWithValue("@OutDepTime", txtOutDepTim.Text)
        cmd.Parameters.AddWithValue("@InFltNum", txtInFltNum.Text)
        cmd.Parameters.AddWithValue("@InAirline", txtInAirline.Text)
        cmd.Parameters.AddWithValue("@InAirport", txtInAirport.Text)
        cmd.Parameters.AddWithValue("@InTerm", txtInTerm.Text)
        cmd.Parameters.AddWithValue("@InDepDat", sInDepDat)
        cmd.Parameters.AddWithValue("@InDepTime", txtInDepTim.Text)
        cmd.Parameters.AddWithValue("@HoneyNotes", txtNotes.Text)
        cmd.Parameters.AddWithValue("@BkCon", sSupBkCon)
        cmd.Parameters.AddWithValue("@OrdDat", sOrdDat)
        cmd.Parameters.AddWithValue("@VacDat", sVacDat)
        cmd.Parameters.AddWithValue("@VacDat2", sVacDat2)
        cmd.ExecuteNonQuery()
        tx.Commit()
        Catch
            ' After the rollback the exception is rethrown, so the success message, calendar
            ' updates and redisplay below are skipped.
            tx.Rollback()
            Throw
        Finally
            ' The connection is closed on both the commit path and the failure path.
            con.Close()
        End Try
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Update To do list
        UpdateCountDownCalendar(sDepDat, "AUTO", "Honeymoon.DepDat", "", 0)
        ' Six of the eight dates are sent, each keyed by table and column name. The outbound and
        ' inbound flight dates are not sent. An unticked date arrives as an empty string.
        UpdateCountDownCalendar(sRetDat, "AUTO", "Honeymoon.RetDat", "", 0)
        UpdateCountDownCalendar(sSupBkCon, "AUTO", "Honeymoon.BkCon", "", 0)
        UpdateCountDownCalendar(sOrdDat, "AUTO", "Honeymoon.OrdDat", "", 0)
        UpdateCountDownCalendar(sVacDat, "AUTO", "Honeymoon.VacDat", "", 0)
        UpdateCountDownCalendar(sVacDat2, "AUTO", "Honeymoon.VacDat2", "", 0)

        ' Clearing mMode and showing the item panel over the reports panel returns the form to
        ' view mode. DisplayData then reloads what was just saved.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        DisplayData()
    End Sub

    ''' <summary>
    ''' Only visibility follows the checkbox. Save reads the checkbox itself, so a hidden picker's
    ''' value is ignored.
    ''' </summary>
    Private Sub chkDepDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDepDat.CheckedChanged

        If chkDepDat.Checked = True Then
            datDepDat.Visible = True
        Else
            datDepDat.Visible = False
        End If

    End Sub

    Private Sub chkRetDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRetDat.CheckedChanged

        If chkRetDat.Checked = True Then
            datRetDat.Visible = True
        Else
            datRetDat.Visible = False
        End If
    End Sub

    Private Sub chkOutDepDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutDepDat.CheckedChanged

        If chkOutDepDat.Checked = True Then
            datOutDepDat.Visible = True
            ' Both flight date pickers line up 4 pixels above Label39 whenever they are shown.
            datOutDepDat.Top = Label39.Top - 4
        Else
            datOutDepDat.Visible = False
        End If
    End Sub

    Private Sub chkInDepDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInDepDat.CheckedChanged

        If chkInDepDat.Checked = True Then
            datInDepDat.Visible = True
            datInDepDat.Top = Label39.Top - 4
        Else
            datInDepDat.Visible = False
        End If
    End Sub

    Private Sub chkBkCon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged

        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
            ' Moves the picker to sit just above its label, the same way the flight date pickers
            ' are placed.
            datBkCon.Top = lblBkCon.Top - 4
        Else
            datBkCon.Visible = False
        End If
    End Sub

    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click

        ' The current supplier id, the return-to flag and this form are passed through globals,
        ' which is how the suppliers form knows where to return. The new form takes this form's
        ' bounds before this form hides.
        glSupID = cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click

        ' The costs form receives this form's category through glCatID, using the same handoff as
        ' the suppliers button.
        glCatID = mlCatID
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' The supplier list is requeried each time it opens, so suppliers added on the suppliers form
    ''' show up. The current value is kept before rebinding, because setting DataSource resets the
    ''' selection.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown

        Dim sSQL As String
        Dim ocmd As OleDb.OleDbDataAdapter
        Dim oCon As String

        oCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<db-password>;"
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ocmd = New OleDb.OleDbDataAdapter(sSQL, oCon)
        Dim ds As New DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue

        ' The adapter is given a connection string, so Fill opens and closes its own connection.
        ocmd.Fill(ds)
        cboSupplier.DataSource = ds
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            ' With no previous value, index -1 leaves the box blank instead of letting it select
            ' the first supplier.
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        Dim ctlControl As Control
        ' Only direct children of pnlToDoItem are affected. Every button in the panel is disabled
        ' here, and the explicit settings after the loop then re-enable Save and Cancel.
        For Each ctlControl In pnlToDoItem.Controls
            If TypeOf ctlControl Is TextBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf ctlControl Is ComboBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf ctlControl Is CheckBox Then
                ctlControl.Enabled = True
            End If
            If TypeOf ctlControl Is DateTimePicker Then
                ctlControl.Enabled = True
            End If
            If TypeOf ctlControl Is Button Then
                ctlControl.Enabled = False
            End If
        Next
        ' Save and Cancel replace Update and Delete while editing, which keeps the two modes
        ' apart.
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel throws away unsaved edits by reloading the stored record and the view-mode state
        ' from DisplayData.
        DisplayData()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Only an explicit No stops the delete. The dialog has no other way to cancel.
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Dim cmd As New OleDb.OleDbCommand
        Dim con As Object = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<db-password>;")
        Dim sSQL As String
        'Clean out table
        sSQL = "DELETE * FROM Honeymoon"
        ' Every row is removed, which matches the single-record table that Save keeps.
        con.Open()
        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.ExecuteNonQuery()
        con.Close()

        'Update To do list
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.DepDat", "", 0)
        ' Passing an empty date for each of the six keys that Save uses clears the matching
        ' calendar entries.
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.RetDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.OrdDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.VacDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Honeymoon.VacDat2", "", 0)
        ' The form is redisplayed from the now-empty table.
        DisplayData()
    End Sub

End Class
