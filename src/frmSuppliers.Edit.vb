' Maintains supplier records in an Access database through OleDb by switching between panels of
' one form: the supplier grid, a maintenance panel, a notes panel and a reports panel. Handlers
' that work on an existing supplier take its ID from cell 11 of the grid's current row, so the row
' that is current when a panel opens must still be current when that panel saves. The form-level
' mMode flag links editing and saving: btnEdi sets it to "EDIT", btnSave picks INSERT for "ADD" or
' UPDATE for "EDIT", and saving or going back clears it. Each database action opens its own
' connection and closes it afterwards.
Imports System.Data.OleDb

Partial Public Class frmSuppliers
    Inherits System.Windows.Forms.Form

#Region " Supplier Maintenance "

    Private Sub btnEdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdi.Click  'user wants to edit a Supplier

        ' An empty grid has no current row, so this check must come before any CurrentRow access
        ' below.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim lngSupID As Long

        ' Cell 11 holds the SupID used by the queries in this file, and 0 is treated as no
        ' supplier selected; for example, an ID of 7 passes and that supplier is loaded.
        If DataGridView1.CurrentRow.Cells(11).Value <> 0 Then
            lngSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        Else
            MessageBox.Show("Please select the Supplier you wish to edit.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        lngSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)

        Dim stConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The ID comes from the grid rather than from user text, and the query expects a Suppliers
        ' row for it.
        Dim stSQL As String = "Select * from Suppliers WHERE SupID = " & lngSupID
        Dim myCommand As New OleDbDataAdapter(stSQL, stConnectionString)
        Dim dt As New DataTable
        myCommand.Fill(dt)

        ' Rows(0) throws if the ID is no longer in the table; otherwise its fields fill the
        ' maintenance text boxes.
        Dim row As DataRow = dt.Rows(0)

        txtSupNam.Text = row("SupNam")
        txtSupAdd.Text = row("SupAdd")
        txtSupPcd.Text = row("SupPcd")
        txtSupTel.Text = row("SupTel")
        txtSupFax.Text = row("SupFax")
        txtSupMail.Text = row("SupMail")
        txtSupWeb.Text = row("SupWeb")
        txtSupCon.Text = row("SupCon")
        txtSupAddCon.Text = row("SupAddCon")
        ' Selecting by value makes the combo show the supplier's current category, which btnSave's
        ' UPDATE writes back unchanged because the combo is disabled below.
        cboCategory.SelectedValue = row("CatID")

        ' btnSave reads this flag to choose its UPDATE branch.
        mMode = "EDIT"
        cboCategory.Enabled = False
        ' Only the maintenance panel stays visible, and a hidden grid cannot be clicked, so the
        ' current row stays the record being edited until save or back.
        pnlSupMnt.Visible = True
        pnlSupMnt.BringToFront()
        pnlSuppliers.Visible = False
        pnlSupplierReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click  'any changes have been made

        ' In add mode a category of 0 means none was chosen, so the save is refused, focus moves
        ' to the combo and the mode stays "ADD".
        If mMode = "ADD" Then
            If cboCategory.SelectedValue = 0 Then
                MessageBox.Show("A category must be specified", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboCategory.Focus()
                Exit Sub
            End If

            Dim stConnectionString2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            Dim stSQL2 As String = "SELECT Suppliers.SupID FROM Suppliers WHERE CatID = ?"
            Dim myCommand2 As New OleDbDataAdapter(stSQL2, stConnectionString2)
            myCommand2.SelectCommand.Parameters.AddWithValue("CatID", cboCategory.SelectedValue)
            Dim dt2 As New DataTable
            myCommand2.Fill(dt2)

            If dt2.Rows.Count <> 0 Then
            End If

            Dim myAccessCommand As New OleDbCommand
            Dim myOleDBCon As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls below
            ' must stay in the same order as the column list.
            Dim myAccessCommandString As String = "INSERT INTO Suppliers (SupNam, SupAdd, SupPcd, SupTel, SupFax, SupMail, SupWeb, SupCon, SupAddCon, CatID) " & _
                            "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            myOleDBCon.Open()
            ' Finally closes the connection even when the insert throws; in that case the success
            ' message and the panel switch do not run.
            Try
            myAccessCommand = New OleDbCommand(myAccessCommandString, myOleDBCon)
            myAccessCommand.Parameters.AddWithValue("SupNam", txtSupNam.Text)
            myAccessCommand.Parameters.AddWithValue("SupAdd", txtSupAdd.Text)
            myAccessCommand.Parameters.AddWithValue("SupPcd", txtSupPcd.Text)
            myAccessCommand.Parameters.AddWithValue("SupTel", txtSupTel.Text)
            myAccessCommand.Parameters.AddWithValue("SupFax", txtSupFax.Text)
            myAccessCommand.Parameters.AddWithValue("SupMail", txtSupMail.Text)
            myAccessCommand.Parameters.AddWithValue("SupWeb", txtSupWeb.Text)
            myAccessCommand.Parameters.AddWithValue("SupCon", txtSupCon.Text)
            myAccessCommand.Parameters.AddWithValue("SupAddCon", txtSupAddCon.Text)
            myAccessCommand.Parameters.AddWithValue("CatID", cboCategory.SelectedValue)
            myAccessCommand.ExecuteNonQuery()
            Finally
                myOleDBCon.Close()
            End Try

            MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

            ' Clearing the mode and calling DisplayData returns to the grid with the new supplier
            ' listed.
            mMode = ""
            pnlSuppliers.Visible = True
            pnlSuppliers.BringToFront()
            pnlSupMnt.Visible = False
            pnlSupplierReports.Visible = False
            DisplayData()
        ElseIf mMode = "EDIT" Then
            Dim myAccessCommand As New OleDbCommand
            Dim myOleDBCon As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            ' The WHERE uses the grid's current row at save time, which is the row btnEdi loaded,
            ' because the grid panel stays hidden while editing.
            Dim myAccessCommandString As String = "Update Suppliers SET SupNam = ?, SupAdd = ?, SupPcd = ?" & _
            ", SupTel = ?, SupFax = ?, SupMail = ?, SupWeb = ?" & _
            ", SupCon = ?, SupAddCon = ?, CatID = ? WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value) & ";"
            myOleDBCon.Open()
            myAccessCommand = New OleDbCommand(myAccessCommandString, myOleDBCon)
            myAccessCommand.Parameters.AddWithValue("SupNam", txtSupNam.Text)
            myAccessCommand.Parameters.AddWithValue("SupAdd", txtSupAdd.Text)
            myAccessCommand.Parameters.AddWithValue("SupPcd", txtSupPcd.Text)
            myAccessCommand.Parameters.AddWithValue("SupTel", txtSupTel.Text)
            myAccessCommand.Parameters.AddWithValue("SupFax", txtSupFax.Text)
            myAccessCommand.Parameters.AddWithValue("SupMail", txtSupMail.Text)
            myAccessCommand.Parameters.AddWithValue("SupWeb", txtSupWeb.Text)
            myAccessCommand.Parameters.AddWithValue("SupCon", txtSupCon.Text)
            myAccessCommand.Parameters.AddWithValue("SupAddCon", txtSupAddCon.Text)
            myAccessCommand.Parameters.AddWithValue("CatID", cboCategory.SelectedValue)
            myAccessCommand.ExecuteNonQuery()
            myOleDBCon.Close()

            MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

            mMode = ""
            pnlSuppliers.Visible = True
            pnlSuppliers.BringToFront()
            pnlSupMnt.Visible = False
            pnlSupplierReports.Visible = False
            DisplayData()
        End If

        ' After a completed save the mode is empty, so another click runs neither branch until add
        ' or edit sets the mode again.
        mMode = ""
    End Sub

    Private Sub btnMainMenu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu3.Click  'user wants to go back to the main menu

        ' The main menu takes this form's position and size so the switch appears in place, and
        ' Dispose then releases this form.
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Dispose()
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click  'user wants to go back to main Supplier screen

        ' Leaves the maintenance or notes panel without saving, and DisplayData reloads the grid
        ' so it shows any earlier save.
        mMode = ""
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupMnt.Visible = False
        pnlSupplierNotes.Visible = False
        pnlSupplierReports.Visible = False
        DisplayData()
    End Sub

#End Region

#Region " Supplier Notes "

    ''' <summary>
    ''' Same return to the main menu as btnMainMenu3, offered from the notes panel.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click  'user wants to go back to the main menu

        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Dispose()
    End Sub

    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click  'user wants to save changes

        Dim myAccessCommand As New OleDbCommand
        Dim myOleDBCon As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Only SupNotes is updated, for the supplier in the grid's current row when btnNot opened
        ' this panel; the note text itself is passed as a parameter.
        Dim myAccessCommandString As String = "Update Suppliers SET SupNotes = ? WHERE SupID = " & Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        myOleDBCon.Open()
        Try
        myAccessCommand = New OleDbCommand(myAccessCommandString, myOleDBCon)
        myAccessCommand.Parameters.AddWithValue("SupNotes", txtNotes.Text)
        myAccessCommand.ExecuteNonQuery()
        Finally
            myOleDBCon.Close()
        End Try

        ' The notes panel stays open after saving; going back through btnBack3 reloads the grid
        ' through DisplayData.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

#End Region

#Region " Supplier Reports "

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click  'user wants to view suppliers notes

        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim lngSupID As Long

        ' Same selection test as btnEdi: cell 11 must hold a non-zero SupID.
        If DataGridView1.CurrentRow.Cells(11).Value <> 0 Then
            lngSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        Else
            MessageBox.Show("Please select the Supplier you wish to edit.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        lngSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)

        ' Cell 0 supplies the name shown as a heading and cell 13 the stored notes, so the notes
        ' come from the grid rather than from a fresh query.
        lblSupNam.Text = DataGridView1.CurrentRow.Cells(0).Value
        txtNotes.Text = DataGridView1.CurrentRow.Cells(13).Value

        ' Only the notes panel stays visible, which keeps the grid's current row fixed for
        ' btnSaveNotes.
        pnlSupplierNotes.Visible = True
        pnlSupplierNotes.BringToFront()
        pnlSuppliers.Visible = False
        pnlSupMnt.Visible = False
        pnlExport.Visible = False
        pnlSupplierReports.Visible = False
        pnlAttach.Visible = False
    End Sub

#End Region

End Class
