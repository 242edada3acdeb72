' Shows the male formal wear details for the wedding in a read-only view. On load, the form sets
' its headings, fills the supplier combo from the Suppliers table, and calls DisplayData.
' DisplayData reads the first MaleWear row joined to its supplier, copies it into the controls,
' then disables every input in pnlToDoItem and leaves only Update and Delete available. Closing
' the form asks for confirmation while pnlToDoItem is visible, then ends the whole program.
Imports System.Data.OleDb
Partial Public Class frmMaleWear
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the supplier list before calling DisplayData, because DisplayData picks the supplier
    ''' by SelectedValue and needs the list already in place.
    ''' </summary>
    Private Sub frmMaleWear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myProviderAndSource As String
        Dim sSQL As String
        Dim SuppliersDa As OleDbDataAdapter
        Dim SuppliersDT As DataTable
        Dim ctl As Control

        ' mlCatID is a form-level field set here, before any data is read.
        mlCatID = 17

        Label1.Text = "Male Formal Wear"
        lblSupNam.Text = "Male Formal Wear"
        lblSupNam2.Text = "Male Formal Wear"
        Label3.Text = "Male Formal Wear Reports"
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom

        ' With no wedding date, the label is blanked. Otherwise it reads, for example with
        ' glDaysLeft = 30, "on " plus the date plus " (30 days to go)".
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'Instantiate the suppliers dataadapter
        myProviderAndSource = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        ' Sorting by SupNam makes the combo list alphabetical by supplier name.
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        'Get the suppliers
        SuppliersDa = New OleDbDataAdapter(sSQL, myProviderAndSource)
        SuppliersDT = New DataTable
        SuppliersDa.Fill(SuppliersDT)
        ' DisplayMember shows SupNam while ValueMember holds SupID, so SelectedValue reads and
        ' writes the supplier ID.
        cboSupplier.DataSource = SuppliersDT
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' DisplayData sets the real selection afterwards whenever a MaleWear row exists.
        cboSupplier.SelectedValue = -1

        'Load the values into the form controls
        Call DisplayData()

        'Set the back color
        Me.BackColor = Color.FromArgb(255, 240, 245)
        'Set the labels, panels and buttons
        For Each ctl In Controls
            If TypeOf (ctl) Is Label Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctl) Is Panel Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctl) Is Button Then
                ctl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
        'Disable the fields until we choose a supplier or enable the add mode
        For Each ctl In pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only while pnlToDoItem is visible is there possibly unsaved input, so only then is the user
    ''' asked to confirm.
    ''' </summary>
    Private Sub frmMaleWear_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Look for unexpected endings
        If pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel " & _
                    "Wedding Planner?" & ControlChars.CrLf & "Any unsaved work will " & _
                    "be lost.", "PrireVel Wedding Planner", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No _
            Then
                ' Cancelling the event keeps the form open and skips the End below.
                e.Cancel = True
                Exit Sub
            End If
        End If
        'I'm ready for my close up
        End 'End is required here
    End Sub

    ''' <summary>
    ''' Loads the single stored MaleWear record into the controls, or blanks them, and always
    ''' finishes in view mode with the inputs disabled.
    ''' </summary>
    Private Sub DisplayData()
        'Open the database
        Dim myProviderAndSource As String
        Dim sSQL As String
        Dim MaleWearDa As OleDbDataAdapter
        Dim MaleWearDT As DataTable
        Dim ctl As Control
        Dim oRow As DataRow

        'Instantiate the MaleWear dataadapter
        myProviderAndSource = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        ' The inner join returns only MaleWear rows whose SupID matches a supplier, and SupNam
        ' comes along with them.
        sSQL = "SELECT MaleWear.*, Suppliers.SupNam FROM MaleWear " & _
            "INNER JOIN Suppliers ON MaleWear.SupID = Suppliers.SupID;"

        'Get the Male Wear
        MaleWearDa = New OleDbDataAdapter(sSQL, myProviderAndSource)
        MaleWearDT = New DataTable
        ' Resets the form-level mode field, so the form is in plain view state after any reload.
        mMode = ""
        MaleWearDa.Fill(MaleWearDT)
        ' A non-zero row count converts to True. Only Rows(0) is used, so the first returned row
        ' is treated as the wedding's one record.
        If MaleWearDT.Rows.Count Then
            'MaleWear exists, fill the datarow
            oRow = MaleWearDT.Rows(0)
            cboSupplier.SelectedValue = oRow("SupID")
            cboGroomHB.Text = oRow("GroomHB")
            cboBMHB.Text = oRow("BMHB")
            cboFotBHB.Text = oRow("FotBHB")
            cboFotGHB.Text = oRow("FotGHB")
            cboUsherHB.Text = oRow("UsherHB")
            cboOtherHB.Text = oRow("OtherHB")
            txtBMNum.Text = oRow("BMNum")
            txtFotBNum.Text = oRow("FotBNum")
            txtFotGNum.Text = oRow("FotGNum")
            txtUsherNum.Text = oRow("UsherNum")
            txtOtherNum.Text = oRow("OtherNum")
            txtGroomDes.Text = oRow("GroomDes")
            txtBMDes.Text = oRow("BMDes")
            txtFotBDes.Text = oRow("FotBDes")
            txtFotGDes.Text = oRow("FotGDes")
            txtUsherDes.Text = oRow("UsherDes")
            txtOtherDes.Text = oRow("OtherDes")
            ' Each of the five optional dates uses the same rule. An empty stored value means no
            ' date, so the checkbox is unchecked and the picker hidden. Otherwise the checkbox is
            ' ticked, the picker is shown and its Value is set from the column.
            If oRow("PurDat") = "" Then
                chkPurDat.Checked = False
                datPurDat.Visible = False
            Else
                chkPurDat.Checked = True
                datPurDat.Visible = True
                datPurDat.Value = oRow("PurDat")
            End If
            If oRow("FitDat") = "" Then
                chkFitDat.Checked = False
                datFitDat.Visible = False
            Else
                chkFitDat.Checked = True
                datFitDat.Visible = True
                datFitDat.Value = oRow("FitDat")
            End If
            If oRow("HireBkCon") = "" Then
                chkHireBkCon.Checked = False
                datHireBkCon.Visible = False
            Else
                chkHireBkCon.Checked = True
                datHireBkCon.Visible = True
                datHireBkCon.Value = oRow("HireBkCon")
            End If
            If oRow("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = oRow("DelDat")
            End If
            If oRow("RetDat") = "" Then
                chkRetDat.Checked = False
                datRetDat.Visible = False
            Else
                chkRetDat.Checked = True
                datRetDat.Visible = True
                datRetDat.Value = oRow("RetDat")
            End If
            cboDelCol.Text = oRow("DelCol")
            txtDelWho.Text = oRow("DelWho")
            txtRetWho.Text = oRow("RetWho")
            txtDelInfo.Text = oRow("DelInfo")
            txtNotes.Text = oRow("MaleWearNotes")
        Else
            'No data,
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            'MaleWear data doesn't exist.  Fill with blanks.
            cboGroomHB.SelectedIndex = -1
            cboBMHB.SelectedIndex = -1
            cboFotBHB.SelectedIndex = -1
            cboFotGHB.SelectedIndex = -1
            cboUsherHB.SelectedIndex = -1
            cboOtherHB.SelectedIndex = -1
            txtBMNum.Text = ""
            txtFotBNum.Text = ""
            txtFotGNum.Text = ""
            txtUsherNum.Text = ""
            txtOtherNum.Text = ""
            txtGroomDes.Text = ""
            txtBMDes.Text = ""
            txtFotBDes.Text = ""
            txtFotGDes.Text = ""
            txtUsherDes.Text = ""
            txtOtherDes.Text = ""
            chkPurDat.Checked = False
            datPurDat.Visible = False
            chkFitDat.Checked = False
            datFitDat.Visible = False
            chkHireBkCon.Checked = False
            datHireBkCon.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            chkRetDat.Checked = False
            datRetDat.Visible = False
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            MaleWearDT = New DataTable
            ' The join above drops rows with no matching supplier, so this query reads
            ' MaleWearNotes without the join and shows the first row's notes, if any.
            MaleWearDa = New OleDbDataAdapter("SELECT MaleWearNotes FROM MaleWear", myProviderAndSource)
            MaleWearDa.Fill(MaleWearDT)
            If MaleWearDT.Rows.Count Then
                txtNotes.Text = MaleWearDT.Rows(0)("MaleWearNotes")
            Else
                txtNotes.Text = ""
            End If
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtRetWho.Text = ""
            txtDelInfo.Text = ""
        End If

        'Turn off the editable components and turn on the uneditable components
        For Each ctl In pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is Button Then
                ctl.Enabled = True
            End If
        Next
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True
    End Sub
End Class
