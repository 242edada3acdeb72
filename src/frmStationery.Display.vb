' Loads the single stationery record of the current wedding from a password-protected Access
' database through Jet OLE DB and shows it in a read-only edit panel. The Load handler fills the
' headings from shared wedding values, binds the supplier combo to the Suppliers table and then
' calls DisplayData. DisplayData reads Stationery joined to Suppliers, copies the first row into
' the panel's controls and puts the buttons back into view mode. Shown and btnBack switch between
' the edit panel and the reports panel, closing asks for confirmation while the edit panel is
' visible and then ends the application, and the main-menu button hands over to the to-do list
' form.
Imports System.Data.OleDb

Partial Public Class frmStationery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads: it sets the headings, binds the supplier list and shows the
    ''' stored record with its inputs locked.
    ''' </summary>
    Private Sub frmStationery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strConnection As String
        Dim strSQL As String
        Dim daCatList As OleDbDataAdapter
        Dim dtCatList As DataTable
        Dim ctlControl As Control
        Dim ctlControl2 As Control
        'Fills the labels with the appropriate information

        'Set Category ID to be that of Stationery
        mlCatID = 15
        Label1.Text = "Stationery"
        lblSupNam.Text = "Stationery"
        lblSupNam2.Text = "Stationery"
        Label3.Text = "Stationery Reports"
        ' gsBride, gsGroom, gsWeddingDate and glDaysLeft are shared values that are set outside
        ' this form.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom

        ' An empty date string means no date has been set, so the days-left count is hidden too;
        ' otherwise a value of 30 would read "on <date> (30 days to go)".
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'Fills the combo boxes with the appropriate information

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                         gsDBFile & ";Jet OLEDB:Database Password=<db-password>;"
        ' Sorting by name lists the suppliers alphabetically in the combo, while SupID is kept as
        ' each item's value.
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        daCatList = New OleDbDataAdapter(strSQL, strConnection)

        dtCatList = New DataTable
        daCatList.Fill(dtCatList)

        cboSupplier.DataSource = dtCatList
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Setting SelectedValue to -1 leaves the combo with nothing selected unless a supplier
        ' really has that ID.
        cboSupplier.SelectedValue = -1

        ' This must run after the combo is bound, because DisplayData selects the stored supplier
        ' through SelectedValue.
        Call DisplayData()

        'Give standard background to all controls
        BackColor = Color.FromArgb(255, 240, 245)
        ' Only the form's direct child controls are recoloured; controls inside panels keep their
        ' own colours.
        For Each ctlControl In Me.Controls
            If TypeOf ctlControl Is Label Then
                ctlControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctlControl Is Panel Then
                ctlControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctlControl Is Button Then
                ctlControl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next ctlControl

        ' Disables the input controls so the record opens read-only; buttons inside the panel are
        ' left as they are.
        For Each ctlControl2 In pnlToDoItem.Controls
            If TypeOf ctlControl2 Is TextBox Then
                ctlControl2.Enabled = False
            End If
            If TypeOf ctlControl2 Is ComboBox Then
                ctlControl2.Enabled = False
            End If
            If TypeOf ctlControl2 Is CheckBox Then
                ctlControl2.Enabled = False
            End If
            If TypeOf ctlControl2 Is DateTimePicker Then
                ctlControl2.Enabled = False
            End If
        Next ctlControl2

    End Sub

    ''' <summary>
    ''' Cancelling here keeps the form open, and Exit Sub stops the End statement below from closing
    ''' the application.
    ''' </summary>
    Private Sub frmStationery_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Where edit is active then the user is warned before exiting
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel " & _
                               "Wedding Planner?" & ControlChars.CrLf & "Any " & _
                               "unsaved work will be lost.", "PrireVel Wedding " & _
                               "Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                               Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        'Ends the application.
        End
    End Sub

    ''' <summary>
    ''' Reloads the stationery record from the database into the edit panel, then locks the inputs
    ''' and shows the view-mode buttons. It runs from Load and may be called again to throw away
    ''' unsaved changes.
    ''' </summary>
    Private Sub DisplayData()

        Dim strConnection As String
        Dim strSQL As String
        Dim daTaskList As OleDbDataAdapter
        Dim dtTaskList As DataTable
        Dim drTask As DataRow
        Dim ctlControl As Control

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=<db-password>;"
        ' Because the join is an inner join, a stationery row whose SupID matches no supplier
        ' returns nothing and is handled by the empty branch below.
        strSQL = "SELECT Stationery.*, Suppliers.SupNam " & _
            "FROM Stationery INNER JOIN Suppliers ON " & _
            "Stationery.SupID = Suppliers.SupID;"

        daTaskList = New OleDbDataAdapter(strSQL, strConnection)
        dtTaskList = New DataTable

        ' mMode is reset to an empty string every time the record is shown again.
        mMode = ""

        daTaskList.Fill(dtTaskList)

        ' No joined row means every field, date check box and picker is cleared.
        If dtTaskList.Rows.Count = 0 Then
            'If there is nothing yet recorded
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtKeepDatNum.Text = ""
            txtKeepDatDes.Text = ""
            txtInvNum.Text = ""
            txtInvDes.Text = ""
            txtEInvNum.Text = ""
            txtEInvDes.Text = ""
            txtThankNum.Text = ""
            txtThankDes.Text = ""
            txtPlaceNum.Text = ""
            txtPlaceDes.Text = ""
            txtTableNum.Text = ""
            txtTableDes.Text = ""
            txtMenuNum.Text = ""
            txtMenuDes.Text = ""
            txtOOSNum.Text = ""
            txtOOSDes.Text = ""
            txtOtherNum.Text = ""
            txtOtherDes.Text = ""
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            dtTaskList = New DataTable
            ' This query has no filter, so it reads the notes from the first Stationery row,
            ' whatever supplier that row has.
            daTaskList = New OleDbDataAdapter("SELECT StationeryNotes FROM Stationery", strConnection)
            daTaskList.Fill(dtTaskList)
            If dtTaskList.Rows.Count = 0 Then
                txtNotes.Text = ""
            Else
                txtNotes.Text = dtTaskList.Rows(0)("StationeryNotes")
            End If

        Else
            'If there is a record yet
            drTask = dtTaskList.Rows(0)

            ' ValueMember is SupID, so this selects the supplier whose ID matches the stored one.
            cboSupplier.SelectedValue = drTask("SupID")
            txtKeepDatNum.Text = drTask("KeepDatNum")
            txtKeepDatDes.Text = drTask("KeepDatDes")
            txtInvNum.Text = drTask("InvNum")
            txtInvDes.Text = drTask("InvDes")
            txtEInvNum.Text = drTask("EInvNum")
            txtEInvDes.Text = drTask("EInvDes")
            txtThankNum.Text = drTask("ThankNum")
            txtThankDes.Text = drTask("ThankDes")
            txtPlaceNum.Text = drTask("PlaceNum")
            txtPlaceDes.Text = drTask("PlaceDes")
            txtTableNum.Text = drTask("TableNum")
            txtTableDes.Text = drTask("TableDes")
            txtMenuNum.Text = drTask("MenuNum")
            txtMenuDes.Text = drTask("MenuDes")
            txtOOSNum.Text = drTask("OOSNum")
            txtOOSDes.Text = drTask("OOSDes")
            txtOtherNum.Text = drTask("OtherNum")
            txtOtherDes.Text = drTask("OtherDes")
            ' Dates are stored as text, and an empty string means the date is not set. For
            ' example, "" leaves the box unchecked and the picker hidden, while any other value
            ' checks the box, shows the picker and is converted into its Value.
            If drTask("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = drTask("ConDat")
            End If
            If drTask("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = drTask("ProvBkDat")
            End If
            If drTask("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = drTask("BkCon")
            End If
            If drTask("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = drTask("DelDat")
            End If
            ' DelCol is restored by its text, not by its index, so a stored value that matches an
            ' item in the list selects that item.
            cboDelCol.Text = drTask("DelCol")
            txtDelWho.Text = drTask("DelWho")
            txtDelInfo.Text = drTask("DelInfo")
            txtNotes.Text = drTask("StationeryNotes")

        End If

        ' After the fields are filled the inputs are disabled again, but the buttons inside the
        ' panel are enabled so the record can still be acted on.
        For Each ctlControl In pnlToDoItem.Controls
            If TypeOf ctlControl Is TextBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf ctlControl Is ComboBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf ctlControl Is CheckBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf ctlControl Is DateTimePicker Then
                ctlControl.Enabled = False
            End If
            If TypeOf ctlControl Is Button Then
                ctlControl.Enabled = True
            End If
        Next ctlControl

        ' The view-mode buttons: Update and Delete are available, while Save and Cancel stay
        ' hidden until editing starts.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the to-do list at this form's position and size, then disposes of this form.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click

        'Shows to do list forms
        frmToDoList.Show()
        'sets the top, left, width and height of the to do list form to be the same as this
        'form so there are no appearance issues when switching between forms
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height

        'Closes this form
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Goes back from the reports view to the edit panel by hiding the reports panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click

        'Display edit panel an bring to front and put reports panel behind
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

    End Sub

    ''' <summary>
    ''' Shown runs after Load, so these settings replace the panels' designer states: the edit panel
    ''' sits on top, with the reports panel visible behind it.
    ''' </summary>
    Private Sub frmStationery_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        'Display the edit to do item panel and bring to the front and display the report selection
        'behind it
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True

    End Sub
End Class
