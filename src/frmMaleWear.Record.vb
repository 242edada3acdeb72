' Handles the record-level actions on the male wear screen: opening the costs form, filling the
' supplier list, switching the detail panel into edit mode, cancelling, and deleting. Cancel and
' delete both finish by calling DisplayData to redraw the screen. The costs button passes state to
' other forms through the globals glCatID, gbReturnToMenu and gFrmReturnTo.
Partial Public Class frmMaleWear
    Inherits System.Windows.Forms.Form

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        'load the costs form up
        glCatID = mlCatID

        ' The costs form takes this form's position and size, and this form is hidden rather than
        ' closed, so gFrmReturnTo still holds a live form.
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False

    End Sub


    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim conn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim sqlstr As String = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' OleDb objects
        Dim oda As New OleDb.OleDbDataAdapter(sqlstr, conn)
        ' DataTable object
        Dim dt As New DataTable
        ' Fill DataTable with records from table
        oda.Fill(dt)
        ' Read the current selection before rebinding, because replacing DataSource resets it.
        ' Afterwards it is restored, or cleared to -1 if nothing was selected.
        Dim oSupID As Object = cboSupplier.SelectedValue
        ' Set combo's data source to the DataTable
        cboSupplier.DataSource = dt
        ' Set DisplayMember property
        cboSupplier.DisplayMember = "SupNam"
        ' Set ValueMember property
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctrl As Control
        ' Input controls in the panel become editable, while any Button inside the panel is
        ' disabled so only Save and Cancel act during the edit.
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is Button Then
                ctrl.Enabled = False
            End If

        Next

        btnUpdate.Visible = False


        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show(("Are you sure you wish to delete this entry?" & vbNewLine) & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If
        Dim myData As New Data.OleDb.OleDbCommand
        Dim cnDB = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' With no WHERE clause, every row in MaleWear is removed.
        Dim Query As String = "DELETE * FROM MaleWear"

        ' The connection opens outside the Try, and the Finally closes it even when the command
        ' fails.
        cnDB.Open()
        Try
            myData = New System.Data.OleDb.OleDbCommand(Query, cnDB)
            myData.ExecuteNonQuery()
        Finally
            cnDB.Close()
        End Try

        ' Each of the five MaleWear date fields gets a call with empty values and 0, after the
        ' rows are gone.
        UpdateCountDownCalendar("", "AUTO", "MaleWear.PurDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "MaleWear.FitDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "MaleWear.HireBkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "MaleWear.DelDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "MaleWear.RetDat", "", 0)

        ' Redraw the screen from the table that has just been emptied.
        DisplayData()
    End Sub



End Class
