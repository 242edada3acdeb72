' Shows a supplier list with a category dropdown, and switches between a list panel, a detail
' maintenance panel and a reports panel by changing which one is visible. Load fills the dropdown
' from the Category table and calls DisplayData, which binds a supplier/category join to the grid
' and formats its columns by position. The shared field mMode tracks the screen state: DisplayData
' and btnBack2 clear it, a name double-click sets "EDIT" and btnAdd sets "ADD". Double-clicking
' the email, website or map columns passes a built string to the shell.
Imports System.Data.OleDb

Partial Public Class frmSuppliers
    Inherits System.Windows.Forms.Form

    Private Sub frmSuppliers_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so the heading picks up current values
        ' of the global bride, groom and date fields.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' An empty date clears the label instead of showing "on  (N days to go)" with no date.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole process, so closing this window quits the application rather than
    ''' returning to the main menu.
    ''' </summary>
    Private Sub frmSuppliers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    Private Sub frmSuppliers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Category Dropdown
        Dim mDBPath As String
        Dim mSQL As String
        ' The same Jet 4.0 connection string, pointing at the file in gsDBFile, is rebuilt in
        ' DisplayData and in the double-click handler.
        mDBPath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        mSQL = "SELECT CatID, CatNam FROM Category;"

        ' The adapter opens and closes its own connection during Fill, so no connection object is
        ' kept.
        Dim mDA As OleDbDataAdapter = New OleDbDataAdapter(mSQL, mDBPath)
        Dim mDT As DataTable = New DataTable
        mDA.Fill(mDT)

        ' The display text is CatNam while SelectedValue holds CatID, which lets the edit path
        ' select a category by the ID stored on the supplier.
        cboCategory.DataSource = mDT
        cboCategory.DisplayMember = "CatNam"
        cboCategory.ValueMember = "CatID"
        ' Both Load and btnAdd_Click reset the selection to -1.
        cboCategory.SelectedValue = -1

        'Populate Suppliers
        'Display data
        Call DisplayData()

        'Set Font and color for all objects 
        BackColor = Color.FromArgb(255, 240, 245)
        ' Only direct children of the form are visited, so controls nested inside panels keep
        ' their designer colors; the panels themselves are recolored.
        For Each c As Control In Me.Controls
            If TypeOf c Is Label Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Panel Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Button Then
                c.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
    End Sub

    Private Sub DisplayData()
        ' Empty dgv
        DataGridView1.Columns.Clear()

        ' DB connection
        Dim mDBPath As String
        mDBPath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

        'Query to join 2 tables
        Dim mSQL As String
        ' Column order is relied on by index: 0 SupNam, 1 CatNam, 2 SupAdd, 3 SupPcd, 6 SupMail, 7
        ' SupWeb, 10 SupGM, 11 SupID. The INNER JOIN leaves out suppliers whose CatID has no
        ' Category row, so they are neither counted nor shown.
        mSQL = "SELECT Suppliers.SupNam, Category.CatNam, Suppliers.SupAdd, Suppliers.SupPcd, Suppliers.SupTel, Suppliers.SupFax, Suppliers.SupMail, Suppliers.SupWeb, Suppliers.SupCon, Suppliers.SupAddCon, Suppliers.SupGM, Suppliers.SupID, Suppliers.CatID, Suppliers.SupNotes FROM Suppliers INNER JOIN Category ON Suppliers.CatID = Category.CatID;"

        ' DB Access
        Dim mDA As OleDbDataAdapter = New OleDbDataAdapter(mSQL, mDBPath)
        Dim mDT As DataTable = New DataTable
        ' Each refresh clears mMode, so no add or edit is treated as in progress.
        mMode = ""
        mDA.Fill(mDT)

        'Get number of suppliers
        If mDT.Rows.Count <> 0 Then
            ' For example, 7 joined rows give "Total Suppliers: 7".
            lblSuppliers.Text = "Total Suppliers: " & mDT.Rows.Count

            ' Fill dataGridView
            DataGridView1.DataSource = mDT

            'Format datagrid
            DataGridView1.Columns(0).Width = 180
            DataGridView1.Columns(1).Width = 250
            DataGridView1.Columns(2).Width = 180
            DataGridView1.Columns(3).Width = 100
            DataGridView1.Columns(4).Width = 140
            DataGridView1.Columns(5).Width = 140
            DataGridView1.Columns(6).Width = 140
            DataGridView1.Columns(7).Width = 140
            DataGridView1.Columns(8).Width = 140
            DataGridView1.Columns(9).Width = 140
            ' Headers with an asterisk mark the columns that DataGridView1_CellDoubleClick acts
            ' on.
            DataGridView1.Columns(0).HeaderText = "Name*"
            DataGridView1.Columns(1).HeaderText = "Category"
            DataGridView1.Columns(2).HeaderText = "Address"
            DataGridView1.Columns(3).HeaderText = "Postcode"
            DataGridView1.Columns(4).HeaderText = "Tel no."
            DataGridView1.Columns(5).HeaderText = "Fax no."
            DataGridView1.Columns(6).HeaderText = "Email*"
            DataGridView1.Columns(7).HeaderText = "Website*"
            DataGridView1.Columns(8).HeaderText = "Main contact"
            DataGridView1.Columns(9).HeaderText = "Other contacts"
            DataGridView1.Columns(10).HeaderText = "Google Map*"

            'Lock columns
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(10).ReadOnly = True

            'Hide columns
            DataGridView1.Columns(10).Visible = False
            DataGridView1.Columns(11).Visible = False
            DataGridView1.Columns(12).Visible = False
            DataGridView1.Columns(13).Visible = False

            'Wrap cells
            DataGridView1.Columns(2).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Else
            'There are no suppliers yet.
            lblSuppliers.Text = "Total Suppliers: " & 0
        End If

        ' Format font size
        DataGridView1.Font = New Font("Arial", 10)
    End Sub

    Private Sub btnMainMenu2_Click(sender As Object, e As EventArgs) Handles btnMainMenu2.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returning from reports re-queries, so the list reflects the database as it is now.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupplierReports.Visible = False

        'Display data
        Call DisplayData()
    End Sub

    ''' <summary>
    ''' Shown runs once after the first display and puts the list panel on top whatever the designer
    ''' left visible.
    ''' </summary>
    Private Sub frmSuppliers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupplierReports.Visible = False
    End Sub

    Private Sub btnMainMenu_Click_1(sender As Object, e As EventArgs) Handles btnMainMenu.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(sender As Object, e As EventArgs) Handles btnReports.Click
        'If there are no suppliers
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        pnlSupplierReports.Visible = True
        pnlSupplierReports.BringToFront()
        pnlSuppliers.Visible = False
        ' The maintenance, attachment, export and notes panels are all hidden so only the reports
        ' panel shows.
        pnlSupMnt.Visible = False
        pnlAttach.Visible = False
        pnlExport.Visible = False
        pnlSupplierNotes.Visible = False
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim mURL As String = ""

        ' If Supplier details
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then 'Supplier name
            'If there are no suppliers
            If DataGridView1.RowCount < 1 Then
                MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Get Supplier selected
            Dim mSuppID As Int64
            ' SupID comes from hidden column 11 of the current row, not from the visible name
            ' text.
            mSuppID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)

            'SQL DB
            Dim mDBPath As String
            Dim mSQL As String
            mDBPath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

            'SQL
            mSQL = "Select * from Suppliers WHERE SupID = " & mSuppID

            'Data Access
            Dim mDA As OleDbDataAdapter = New OleDbDataAdapter(mSQL, mDBPath)
            Dim mDT As DataTable = New DataTable
            mDA.Fill(mDT)
            Dim mDR As DataRow
            ' The ID was just read from a row of this same table, so the first row returned is
            ' that supplier's record.
            mDR = mDT.Rows(0)

            'Display data
            txtSupNam.Text = mDR("SupNam")
            txtSupAdd.Text = mDR("SupAdd")
            txtSupPcd.Text = mDR("SupPcd")
            txtSupTel.Text = mDR("SupTel")
            txtSupFax.Text = mDR("SupFax")
            txtSupMail.Text = mDR("SupMail")
            txtSupWeb.Text = mDR("SupWeb")
            txtSupCon.Text = mDR("SupCon")
            txtSupAddCon.Text = mDR("SupAddCon")
            ' Selecting by CatID makes the dropdown show the supplier's category from the list
            ' loaded in Load.
            cboCategory.SelectedValue = mDR("CatID")


            'Make form available for updates
            mMode = "EDIT"

            'BLOCK DROPDOWN
            cboCategory.Enabled = False

            'Show and bring Supplier Detail form
            pnlSupMnt.Visible = True
            pnlSupMnt.BringToFront()

            'Lose Suppliers form
            pnlSuppliers.Visible = False
            pnlSupplierReports.Visible = False
            pnlAttach.Visible = False
        End If

        ' if email
        If e.ColumnIndex = 6 AndAlso e.RowIndex >= 0 Then
            ' A blank cell does nothing. Otherwise the "mailto:" prefix lets the shell open the
            ' default mail client addressed to that email.
            If DataGridView1.Rows(e.RowIndex).Cells(6).Value <> "" Then
                mURL = DataGridView1.Rows(e.RowIndex).Cells(6).Value
                Process.Start("mailto:" & mURL)
            End If
        End If


        ' if website
        If e.ColumnIndex = 7 AndAlso e.RowIndex >= 0 Then
            If DataGridView1.Rows(e.RowIndex).Cells(7).Value <> "" Then
                mURL = DataGridView1.Rows(e.RowIndex).Cells(7).Value
                ' The website text goes to the shell as typed, so the shell picks the program; an
                ' http address usually opens the default browser.
                Process.Start(mURL)
            End If
        End If


        ' if address > google
        If e.ColumnIndex = 10 AndAlso e.RowIndex >= 0 Then
            ' The map column builds a Google search from column 3, the postcode, not from the
            ' address. A postcode "AB1" gives "...&q=AB1&btnG=Search&meta=".
            If DataGridView1.Rows(e.RowIndex).Cells(3).Value <> "" Then
                mURL = DataGridView1.Rows(e.RowIndex).Cells(3).Value
                Process.Start("http://www.google.com/search?num=100&hl=en&safe=off&q=" & mURL & "&btnG=Search&meta=")
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        'RESET form
        mMode = "ADD"
        txtSupNam.Text = ""
        txtSupAdd.Text = ""
        txtSupPcd.Text = ""
        txtSupTel.Text = ""
        txtSupFax.Text = ""
        txtSupMail.Text = ""
        txtSupWeb.Text = ""
        txtSupCon.Text = ""
        txtSupAddCon.Text = ""

        'Set options of dropdown to default
        cboCategory.SelectedValue = -1
        cboCategory.Enabled = True

        pnlSupMnt.Visible = True
        pnlSupMnt.BringToFront()
        pnlSuppliers.Visible = False
        pnlSupplierReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnBack2_Click(sender As Object, e As EventArgs) Handles btnBack2.Click
        ' Leaving the maintenance panel drops the mode and reloads the grid from the database.
        mMode = ""
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupMnt.Visible = False
        pnlSupplierReports.Visible = False

        'Display data
        Call DisplayData()
    End Sub
End Class
