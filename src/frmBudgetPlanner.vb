' Shows a wedding budget as one grid row per category, stores it in an Access database through the
' Jet OLE DB provider, and fills a staging table for report previews. Load sets the AUTO/OWN radio
' from BudgetOption and then calls DisplayData, which rebuilds the grid from Category and Budget;
' in AUTO mode it also sums Costs.TotCos into Actual. While the user edits after btnUpdate, cell
' events keep the Difference column and the total text boxes current. btnSave and btnReports both
' call sbSaveData, which replaces every Budget and BudgetOption row with the grid contents.
' btnPrint clears TempBudgetReport, lets FillTempTable refill it for the chosen report, sets the
' shared gsReportFile and gsFormula, and opens frmPreview.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine.ReportDocument
Imports CrystalDecisions.Shared


''' <summary>
''' Column positions in DataGridView1 are fixed by DisplayData and read by index everywhere else: 0
''' Item, 1 Budget, 2 Actual, 3 Difference, 4 Amount Paid, 5 Amount Unpaid, 6 CatID (hidden), 7
''' Option (hidden). Adding or reordering columns means updating every handler below that uses these
''' numbers.
''' </summary>
Public Class frmBudgetPlanner

    ''' <summary>
    ''' Runs each time the form gains focus, so changes made to the shared names or wedding date on
    ''' another form show when the user returns here.
    ''' </summary>
    Private Sub frmBudgetPlanner_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'Set wedding date
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' An empty date string blanks the whole date line; otherwise glDaysLeft is shown exactly
        ' as it was last computed, since nothing here recalculates it.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

    End Sub

    ''' <summary>
    ''' Asks before the form closes; the answer decides between cancelling the close and ending the
    ''' program.
    ''' </summary>
    Private Sub frmBudgetPlanner_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Close the form
        Dim DialogResult As MsgBoxResult
        DialogResult = MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & _
        "Any unsaved work will be lost.", _
        "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' No sets e.Cancel so the form stays open; Yes falls through to End, which stops the whole
        ' application at once rather than returning to another form.
        If DialogResult = Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Exit Sub
        Else
            End

        End If

    End Sub

    ''' <summary>
    ''' Order matters here: the radio buttons must be set before DisplayData runs, because
    ''' DisplayData reads radOwn to decide whether Actual comes from the Costs table.
    ''' </summary>
    Private Sub frmBudgetPlanner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Fill the radios
        Dim wkConnString As String
        Dim wkSelstr As String
        ' Every method in this form builds this same connection string from gsDBFile, so a change
        ' to the provider or its options has to be made in each copy.
        wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
           "Data Source=" & gsDBFile & ";" & _
           "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Only the first BudgetOption row is read. sbSaveData writes one row per grid row, all
        ' holding the same value, so the first row is representative. An empty table falls back to
        ' AUTO.
        wkSelstr = "SELECT * from BudgetOption;"
        Dim wkDataAdapter As OleDbDataAdapter = _
                New OleDbDataAdapter(wkSelstr, wkConnString)
        Dim wkDataTable As DataTable = New DataTable()
        ' Fill opens and closes its own connection from the connection string, so no explicit Open
        ' or Close is needed around adapter queries.
        wkDataAdapter.Fill(wkDataTable)

        If wkDataTable.Rows.Count = 0 Then
            radAuto.Checked = True

        Else
            Dim wkDataRow As DataRow = wkDataTable.Rows(0)
            ' Any stored value other than AUTO, including OWN, selects radOwn. If the grid already
            ' has columns, changing a radio here raises its CheckedChanged handler, which rebuilds
            ' the grid; those handlers return early while the grid has none.
            If wkDataRow("BudgetOption").ToString = "AUTO" Then
                radAuto.Checked = True

            Else
                radOwn.Checked = True

            End If
        End If

        'Display the file data
        Call DisplayData()

        'Color the form
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only controls placed directly on the form are recoloured; controls inside panels keep
        ' their own colours, because Me.Controls holds only the top-level children.
        Dim ctrl As Windows.Forms.Control
        For Each ctrl In Me.Controls

            'Color all the labels
            If TypeOf ctrl Is Windows.Forms.Label Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)

            End If

            'Color all the panels
            If TypeOf ctrl Is Windows.Forms.Panel Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)

            End If

            'Color all the buttons
            If TypeOf ctrl Is Windows.Forms.Button Then
                ctrl.BackColor = Color.FromArgb(194, 194, 194)

            End If

        Next ctrl


    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: columns are cleared and re-added, one row is built per
    ''' Category row, and the grid is left read-only with btnUpdate showing. Load and both radio
    ''' handlers call it, so any unsaved edits in the grid are discarded each time.
    ''' </summary>
    Private Sub DisplayData()

        'Show the data on the Data Grid View
        Dim wkConnString As String
        Dim wkSelstr As String
        Dim wkDataAdapter As OleDbDataAdapter
        Dim wkDataTable As DataTable
        Dim wkDataAdapter1 As OleDbDataAdapter
        Dim wkDataTable1 As DataTable
        Dim wkCounter As Integer

        'Select the Catagories and CatID
        wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
           "Data Source=" & gsDBFile & ";" & _
           "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The query has no ORDER BY, so rows appear in whatever order the database returns them.
        wkSelstr = "SELECT Category.CatNam, Category.CatID FROM Category;"
        ' Clearing the columns also drops their widths, formats and ReadOnly flags; all of these
        ' are set again after the rows are added.
        DataGridView1.Columns.Clear()
        wkDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
        wkDataTable = New DataTable()
        wkDataAdapter.Fill(wkDataTable)

        'Set the columns
        DataGridView1.DataSource = Nothing
        ' The grid is unbound and filled by hand, and the order of these Add calls fixes the
        ' column indexes that every other method uses.
        DataGridView1.Columns.Add("Item", "Item")
        DataGridView1.Columns.Add("Budget", "Budget")
        DataGridView1.Columns.Add("Actual", "Actual")
        DataGridView1.Columns.Add("Difference", "Difference")
        DataGridView1.Columns.Add("AmountPaid", "Amount Paid")
        DataGridView1.Columns.Add("AmountDue", "Amount Unpaid")
        DataGridView1.Columns.Add("CatID", "CatID")
        DataGridView1.Columns.Add("Option", "Option")

        'Resize and set formating for the Budget
        Dim wkRow As DataGridViewRow
        Dim wkCell As DataGridViewCell
        Dim wkDataRow As DataRow
        Dim wkDataRow1 As DataRow
        wkCounter = 0
        For Each wkDataRow In wkDataTable.Rows
            ' wkDataRow1 is fetched by position with wkCounter, which advances in step with the
            ' For Each, so it is the same row as wkDataRow.
            wkDataRow1 = wkDataTable.Rows(wkCounter)

            'Add category
            wkRow = New DataGridViewRow()
            wkCell = New DataGridViewTextBoxCell()
            ' Column 0 of the category query is CatNam, shown as the Item text.
            wkCell.Value = wkDataRow1(0)
            wkRow.Cells.Add(wkCell)

            'Get the budget for the category
            wkSelstr = "SELECT * FROM Budget WHERE CatID = " & wkDataRow1("CatID")
            ' Only the first Budget row for the category is used. CatID is concatenated straight
            ' into the SQL, so it has to be numeric.
            wkDataAdapter1 = New OleDbDataAdapter(wkSelstr, wkConnString)
            wkDataTable1 = New DataTable()
            wkDataAdapter1.Fill(wkDataTable1)

            'Add budget, bud
            Dim wkBud As Decimal = 0
            Dim wkOpt As String = ""
            Dim wkAct As Decimal = 0
            Dim wkDiff As Decimal = 0
            Dim wkPaid As Decimal = 0
            Dim wkToPay As Decimal = 0

            'Add ActCos
            If wkDataTable1.Rows.Count = 0 Then
                wkBud = 0
                wkOpt = "AUTO"
                wkAct = 0
                wkDiff = 0
                wkPaid = 0
                wkToPay = 0

            Else
                Dim wkDataRow2 As DataRow
                wkDataRow2 = wkDataTable1.Rows(0)
                ' Each stored field is checked separately, so a single NULL zeroes only that
                ' field; a NULL Opt falls back to AUTO.
                If IsDBNull(wkDataRow2("Bud")) Then
                    wkBud = 0

                Else
                    wkBud = CDec(wkDataRow2("Bud"))

                End If

                If IsDBNull(wkDataRow2("Opt")) Then
                    wkOpt = "AUTO"

                Else
                    wkOpt = wkDataRow2("Opt")

                End If

                If IsDBNull(wkDataRow2("Act")) Then
                    wkAct = 0

                Else
                    wkAct = CDec(wkDataRow2("Act"))

                End If

                ' The stored Diff is loaded here but is always overwritten further down as Budget
                ' minus Actual, so the saved value is not what the grid shows.
                If IsDBNull(wkDataRow2("Diff")) Then
                    wkDiff = 0

                Else
                    wkDiff = CDec(wkDataRow2("Diff"))

                End If

                If IsDBNull(wkDataRow2("Paid")) Then
                    wkPaid = 0

                Else
                    wkPaid = CDec(wkDataRow2("Paid"))

                End If

                If IsDBNull(wkDataRow2("ToPay")) Then
                    wkToPay = 0

                Else
                    wkToPay = CDec(wkDataRow2("ToPay"))

                End If
            End If

            'Add Bud and optioin
            wkCell = New DataGridViewTextBoxCell()
            wkCell.Value = wkBud
            wkRow.Cells.Add(wkCell)

            'Calculate Act
            If radOwn.Checked = False Then
                ' In AUTO mode (radOwn unchecked), Actual is replaced by the sum of TotCos over
                ' every Costs row of this category, ignoring the stored Act. With no cost rows SUM
                ' returns NULL and Actual becomes 0. In OWN mode the stored Act is kept.
                wkSelstr = "SELECT sum(Costs.TotCos) as wkTotCos FROM Costs WHERE Costs.CatID = " & wkDataRow1("CatID")
                Dim wkDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
                Dim wkDataTable2 As DataTable = New DataTable()
                wkDataAdapter2.Fill(wkDataTable2)
                If wkDataTable2.Rows.Count <> 0 Then
                    Dim wkDataRow2 As DataRow
                    wkDataRow2 = wkDataTable2.Rows(0)
                    If IsDBNull(wkDataRow2(0)) Then
                        wkAct = 0

                    Else
                        wkAct = CDec(wkDataRow2(0))

                    End If
                End If
            End If

            wkCell = New DataGridViewTextBoxCell()
            wkCell.Value = wkAct
            wkRow.Cells.Add(wkCell)

            'Calculate the difference
            wkDiff = wkBud - wkAct
            ' Difference is Budget minus Actual. For example, Budget 5000 with costs of 3000 and
            ' 1200 gives Actual 4200 and Difference 800; overspending gives a negative value.
            wkCell = New DataGridViewTextBoxCell()
            wkCell.Value = wkDiff
            wkRow.Cells.Add(wkCell)

            'Add Amount Paid
            wkCell = New DataGridViewTextBoxCell()
            wkCell.Value = wkPaid
            wkRow.Cells.Add(wkCell)

            'Add Amount due
            wkCell = New DataGridViewTextBoxCell()
            ' Paid and Unpaid come straight from the saved Budget row; nothing here recomputes
            ' them from Costs.
            wkCell.Value = wkToPay
            wkRow.Cells.Add(wkCell)

            'Add catID
            wkCell = New DataGridViewTextBoxCell()
            wkCell.Value = wkDataRow1("CatID")
            wkRow.Cells.Add(wkCell)

            'Add option AUTO or OWN
            wkCell = New DataGridViewTextBoxCell()
            ' The per-row option shows what was saved for this category; sbSaveData writes the
            ' current radio choice instead of this cell.
            wkCell.Value = wkOpt
            wkRow.Cells.Add(wkCell)

            'Add the row
            DataGridView1.Rows.Add(wkRow)

            wkCounter = wkCounter + 1

        Next wkDataRow


        'Format the Widths of the colums
        DataGridView1.Columns(0).Width = 230
        DataGridView1.Columns(1).Width = 130
        DataGridView1.Columns(2).Width = 130
        DataGridView1.Columns(3).Width = 130
        DataGridView1.Columns(4).Width = 130
        DataGridView1.Columns(5).Width = 130
        ' CatID and Option are hidden but still hold values; sbSaveData reads CatID back from
        ' column 6.
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False

        'Format the Formats of the colums
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).DefaultCellStyle.Format = "N0"
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(2).DefaultCellStyle.Format = "N0"
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(3).DefaultCellStyle.Format = "N0"
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Difference is never typed in; CellValueChanged writes it whenever another cell in the
        ' same row changes.
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).DefaultCellStyle.Format = "N0"
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(5).DefaultCellStyle.Format = "N0"
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        'Set the fonts
        DataGridView1.Font = New Font("Arial", 10)

        'Set the Buttons
        btnUpdate.Enabled = True
        ' The form starts in view mode: the grid is read-only and only btnUpdate is offered.
        ' btnUpdate_Click switches to edit mode and btnSave switches back.
        btnUpdate.Visible = True
        btnSave.Enabled = False
        btnSave.Visible = False
        DataGridView1.ReadOnly = True


    End Sub
    ''' <summary>
    ''' Returns the amount already paid for a category as total cost minus remaining balance, summed
    ''' over its Costs rows. CatID 0 and a category with no cost rows both return 0 without running
    ''' the sums. Example: two cost rows with TotCos 1000 and 500 and RemBal 300 and 0 give 1500
    ''' minus 300, which is 1200.
    ''' </summary>
    Public Function fnCalcPaid(ByVal wklCatID As Long) As Decimal

        'Set the variables
        Dim wkConnString As String
        Dim wkSelstr As String
        Dim wkDataAdapter As OleDbDataAdapter
        Dim wkDataTable As DataTable
        Dim wkTotal As Decimal = 0
        Dim wkTotCos As Decimal = 0
        Dim wkRemBal As Decimal = 0

        'Check that the entry is not the beginning of the file
        If wklCatID = 0 Then
            Return 0
        End If

        'Check the cat ID field  is present in the costs table
        wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
           "Data Source=" & gsDBFile & ";" & _
           "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        wkSelstr = "SELECT * FROM Costs WHERE CatID = " & wklCatID
        wkDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
        wkDataTable = New DataTable()
        wkDataAdapter.Fill(wkDataTable)

        ' With no matching rows both sums below would be NULL; returning here gives 0 directly.
        If wkDataTable.Rows.Count = 0 Then
            Return 0

        End If

        'Calculate the costs that are paid for  the Category ie TotCos-RemBal
        wkSelstr = "SELECT sum(Costs.TotCos) as wkTotCos FROM Costs WHERE Costs.CatID = " & wklCatID
        wkDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
        wkDataTable = New DataTable()
        wkDataAdapter.Fill(wkDataTable)
        Dim wkDataRow As DataRow
        If wkDataTable.Rows.Count <> 0 Then
            wkDataRow = wkDataTable.Rows(0)
            If IsDBNull(wkDataRow(0)) Then
                wkTotCos = 0

            Else
                wkTotCos = CDec(wkDataRow(0))

            End If
        End If

        ' The two sums are separate queries over the same rows. SUM skips NULLs, so a NULL RemBal
        ' in one row does not make the whole balance NULL.
        wkSelstr = "SELECT sum(Costs.RemBal) as wkRemBal FROM Costs WHERE Costs.CatID = " & wklCatID
        Dim wkDataAdapter1 As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
        Dim wkDataTable1 As DataTable = New DataTable()
        wkDataAdapter1.Fill(wkDataTable1)
        Dim wkDataRow1 As DataRow
        If wkDataTable1.Rows.Count <> 0 Then
            wkDataRow1 = wkDataTable1.Rows(0)
            If IsDBNull(wkDataRow1(0)) Then
                wkRemBal = 0

            Else
                wkRemBal = CDec(wkDataRow1(0))

            End If
        End If
        ' No lower bound is applied, so the result is negative if the summed balances exceed the
        ' summed costs.
        wkTotal = CDec(wkTotCos - wkRemBal)

        Return wkTotal

    End Function

    ''' <summary>
    ''' Runs for each cell every time it is painted, not only after edits. Columns 1 to 6 are
    ''' displayed with two decimals, so 1500 shows as 1,500.00 in a culture with comma grouping, and
    ''' any non-numeric value shows as 0.00. Only the displayed text changes; the stored cell value
    ''' stays as it was.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        'Check the columns are formated as numbers, each time something is entered on the Data Grid View
        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or _
            e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
            If Not IsNumeric(e.Value) Then
                e.Value = "0.00"
            End If

            ' A zero value skips TotalColumn, so the totals refresh only when a non-zero cell is
            ' formatted. TotalColumn reads the raw cell values, so the formatted text does not
            ' feed back into the sums.
            If e.Value IsNot Nothing AndAlso e.Value = 0 Then
                e.Value = "0.00"
            Else
                e.Value = FormatNumber(e.Value, 2)

                If DataGridView1.Rows.Count > 0 Then
                    TotalColumn()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sums columns 1, 2, 4 and 5 over every grid row into the total boxes and skips cells whose
    ''' value is not numeric. It is called from cell formatting and after each radio refresh.
    ''' </summary>
    Public Sub TotalColumn()

        'Calcualte the totals for each column
        Dim wkid, wkBud, wkAct, wkDiff, wkPaid, wkToPay As Decimal
        wkBud = 0
        wkAct = 0
        wkDiff = 0
        wkPaid = 0
        wkid = 0
        wkToPay = 0
        Dim wkRows As DataGridViewRow
        Dim wkTotal As Decimal
        ' wkid walks the rows by position in step with the For Each, so each pass reads the row
        ' being enumerated.
        For Each wkRows In DataGridView1.Rows

            'Totals for the Budget
            If IsNumeric(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(1).Value) Then
                wkTotal = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(1).Value)
                wkBud = wkBud + wkTotal
            End If

            'Totals for the Actual
            If IsNumeric(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(2).Value) Then
                wkTotal = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(2).Value)
                wkAct = wkAct + wkTotal
            End If

            'Totals for the Difference
            If IsNumeric(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(3).Value) Then
                wkTotal = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(3).Value)
                wkDiff = wkDiff + wkTotal
            End If

            'Totals for the paid
            If IsNumeric(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(4).Value) Then
                wkTotal = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(4).Value)
                wkPaid = wkPaid + wkTotal
            End If

            'Totals for the ToPay
            If IsNumeric(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(5).Value) Then
                wkTotal = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkid)).Cells(5).Value)
                wkToPay = wkToPay + wkTotal
            End If

            wkid = wkid + 1

        Next wkRows


        'Put the totals into the total textboxes
        txtTotBud.Text = FormatNumber(wkBud, 2)
        txtTotAct.Text = FormatNumber(wkAct, 2)
        ' The difference total is taken from the two totals above, not from the Difference cells,
        ' so budget totals of 10000 and actual totals of 8500 show 1,500.00 even if some row's
        ' Difference cell has not been refreshed.
        txtTotDif.Text = FormatNumber(wkBud - wkAct, 2)
        txtTotPai.Text = FormatNumber(wkPaid, 2)
        txtTotDue.Text = FormatNumber(wkToPay, 2)

    End Sub

    ''' <summary>
    ''' Shows the shared main-menu form at this form's position and size, then disposes this form.
    ''' Grid edits are not saved on this path.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click

        'Go back to Main Menu
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns from the report panel to the budget input panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        'Make  the input screen visible
        pnlBudget.Visible = True
        pnlBudget.BringToFront()
        pnlBudgetReports.Visible = False
    End Sub


    ''' <summary>
    ''' Both panels are left visible, with the budget panel on top. The help handler tests pnlBudget
    ''' first, so in this state it opens the budget topic.
    ''' </summary>
    Private Sub frmBudgetPlanner_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Make the Budget form visible
        pnlBudget.Visible = True
        pnlBudget.BringToFront()
        pnlBudgetReports.Visible = True
    End Sub

    ''' <summary>
    ''' Same steps as btnMainMenu2_Click: match the main menu's bounds to this form, then dispose
    ''' this form.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click

        'Go back to Main Menu
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the grid first so reports built from the database use the current figures, then swaps
    ''' to the report panel.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click

        sbSaveData()

        'Show the reports options
        pnlBudgetReports.Visible = True
        pnlBudgetReports.BringToFront()
        pnlBudget.Visible = False

    End Sub

    ''' <summary>
    ''' Replaces the saved budget with the grid contents: all Budget and BudgetOption rows are
    ''' deleted, then each grid row is inserted again. No transaction wraps these statements, so an
    ''' error during the inserts leaves only the rows written before it.
    ''' </summary>
    Public Sub sbSaveData()

        'Set the variables
        Dim wkOleDBcommand As OleDb.OleDbCommand = New OleDbCommand
        Dim wkOleDBconn As Object
        wkOleDBconn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                          "Data Source=" & gsDBFile & ";" & _
                                          "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim wkDeleteQuery As String = ""
        wkDeleteQuery = "DELETE * FROM Budget"
        wkOleDBconn.Open()
        wkOleDBcommand = New OleDbCommand(wkDeleteQuery, wkOleDBconn)
        wkOleDBcommand.ExecuteNonQuery()

        'Delete the option
        wkDeleteQuery = "DELETE * FROM BudgetOption"
        wkOleDBcommand = New OleDbCommand(wkDeleteQuery, wkOleDBconn)
        wkOleDBcommand.ExecuteNonQuery()

        wkOleDBconn.Close()

        'Update table Budget
        Dim wkId As Decimal = 0
        Dim wkInstQuery As String
        Dim wkInstQuery1 As String
        For Each wkRows As DataGridViewRow In DataGridView1.Rows

            'Read the values of the row
            Dim wkCatID As Long
            Dim wkBud As Decimal = 0
            Dim wkAct As Decimal = 0
            Dim wkDiff As Decimal = 0
            Dim wkPaid As Decimal = 0
            Dim wkToPay As Decimal = 0

            ' CatID comes from hidden column 6. The money columns are read from FormattedValue,
            ' which is the two-decimal text produced by CellFormatting, and are parsed back to
            ' Decimal with the current culture.
            wkCatID = CLng(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(6).Value)
            wkBud = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(1).FormattedValue)
            Dim wkOpt As String
            ' Opt is the current radio choice for every row, not the per-row Option column.
            If radAuto.Checked Then
                wkOpt = "AUTO"

            Else
                wkOpt = "OWN"

            End If
            wkAct = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(2).FormattedValue)
            wkDiff = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(3).FormattedValue)
            wkPaid = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(4).FormattedValue)
            wkToPay = Convert.ToDecimal(DataGridView1.Rows(Convert.ToInt32(wkId)).Cells(5).FormattedValue)

            ' The numbers are concatenated into the SQL text by their default string conversion;
            ' Opt is wrapped in single quotes.
            wkInstQuery = "INSERT INTO Budget (CatID, Bud, Act, Diff, Paid, ToPay, Opt) VALUES (" & _
            wkCatID & "," & wkBud & "," & wkAct & "," & wkDiff & "," & _
                wkPaid & "," & wkToPay & ",'" & wkOpt & "')"

            ' The connection is opened and closed once for each grid row.
            wkOleDBconn.Open()
            wkOleDBcommand = New OleDbCommand(wkInstQuery, wkOleDBconn)
            wkOleDBcommand.ExecuteNonQuery()

            'Update the Budget option table
            wkInstQuery1 = "INSERT INTO BudgetOption (BudgetOption) VALUES (" & ControlChars.Quote & wkOpt & ControlChars.Quote & ")"

            ' With N categories the table ends with N identical rows. With an empty grid it ends
            ' empty, and Load then falls back to AUTO.
            wkOleDBcommand = New OleDbCommand(wkInstQuery1, wkOleDBconn)
            wkOleDBcommand.ExecuteNonQuery()
            wkOleDBconn.Close()

            wkId = wkId + 1
        Next wkRows

        'Set buttons after save
        DataGridView1.ReadOnly = True
        ' Leaves the grid read-only and re-enables navigation. Showing or hiding btnUpdate and
        ' btnSave is left to the caller.
        btnMainMenu.Enabled = True
        btnReports.Enabled = True

    End Sub

    ''' <summary>
    ''' Keeps Difference current while editing: when any cell other than Difference changes, column
    ''' 3 of that row is rewritten. Row index -1 is a header change and is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        'Calculate a new total and Recalculate the difference whenever the value changes
        ' The Difference cell is set below, so its own change is not recalculated again.
        If e.RowIndex = -1 Or e.ColumnIndex = 3 Then
            Exit Sub
        End If

        'Recalculate the difference
        Dim wkDiff As Decimal
        Dim wkBud As Decimal
        Dim wkPaid As Decimal
        Dim wkAct As Decimal

        ' Despite the local names, wkAct holds column 1 (Budget) and wkBud holds column 2
        ' (Actual), so wkDiff is Budget minus Actual, matching DisplayData. Budget 2000 and Actual
        ' 2300 give -300. A non-numeric cell leaves its variable at 0.
        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(1).Value) Then
            wkAct = CDec(DataGridView1.Rows(e.RowIndex).Cells(1).Value)
        End If

        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(2).Value) Then
            wkBud = CDec(DataGridView1.Rows(e.RowIndex).Cells(2).Value)
        End If

        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(4).Value) Then
            wkPaid = CDec(DataGridView1.Rows(e.RowIndex).Cells(4).Value)
        End If

        wkDiff = wkAct - wkBud
        Dim wkToPay As Decimal = wkBud - wkPaid

        'Put the difference into the  columb
        DataGridView1.Rows(e.RowIndex).Cells(3).Value = wkDiff


    End Sub


    ''' <summary>
    ''' Fires when radAuto is checked or unchecked. The grid has no columns before DisplayData first
    ''' runs, hence the early exit. The refresh rebuilds the grid, discarding edits, and recomputes
    ''' the totals; btnUpdate_Click sets the per-column ReadOnly flags again when editing starts.
    ''' </summary>
    Private Sub radAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAuto.CheckedChanged

        'Check if the columns are present

        If DataGridView1.Columns.Count = 0 Then Exit Sub

        If radAuto.Checked Then
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).ReadOnly = False
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).ReadOnly = False
            DataGridView1.Columns(6).ReadOnly = False
        End If
        'Refresh the Data display
        Call DisplayData()
        Call TotalColumn()

    End Sub

    ''' <summary>
    ''' In OWN mode the stored Act values are shown instead of summed costs; DisplayData reads
    ''' radOwn to make that choice.
    ''' </summary>
    Private Sub radOwn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOwn.CheckedChanged

        'Check if the columns are present
        If DataGridView1.Columns.Count = 0 Then Exit Sub

        'Allow user to overwrite costs
        If radOwn.Checked Then
            DataGridView1.Columns(2).ReadOnly = False
            DataGridView1.Columns(3).ReadOnly = False
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).ReadOnly = False
            DataGridView1.Columns(6).ReadOnly = False
        End If

        'Refresh the Data display
        Call DisplayData()
        Call TotalColumn()


    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        'Call HELP
        HelpProvider1.HelpNamespace = gsHelpFile

        ' The visible panel picks the help topic. When both are visible, as after the form is
        ' first shown, the budget topic wins because it is tested first; when neither is visible,
        ' nothing opens.
        If pnlBudget.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\budget.htm")

        ElseIf pnlBudgetReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\budreps.htm")
        End If

    End Sub

    ''' <summary>
    ''' Empties TempBudgetReport, refills it through FillTempTable for the selected report, then
    ''' opens a preview for each checked report radio.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        'Set the variables
        Dim wkOleDBcommand As OleDb.OleDbCommand = New OleDbCommand
        Dim wkOleDBconn As Object
        wkOleDBconn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                          "Data Source=" & gsDBFile & ";" & _
                                          "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim wkDeleteQuery As String = ""
        wkDeleteQuery = "DELETE * FROM TempBudgetReport"
        wkOleDBconn.Open()
        wkOleDBcommand = New OleDbCommand(wkDeleteQuery, wkOleDBconn)
        wkOleDBcommand.ExecuteNonQuery()
        wkOleDBconn.Close()

        ' DoEvents lets pending window messages run between the delete and the refill.
        Application.DoEvents()

        'Then if you changes anything in the Data Grid View fill up the TempBudgetReport file
        Call FillTempTable()


        ' gsReportFile and gsFormula are shared values set before frmPreview is created, and each
        ' branch opens its own new preview window.
        If radBuddet.Checked Then
            gsReportFile = "buddet.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radBgover.Checked Then
            gsReportFile = "bgover.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radOtherover.Checked Then
            gsReportFile = "otherover.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radBgpaid.Checked Then
            gsReportFile = "bgpaid.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radOtherpaid.Checked Then
            gsReportFile = "otherpaid.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radBgweek.Checked Then
            gsReportFile = "bgweek.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

        If radBgmonth.Checked Then
            gsReportFile = "bgmonth.rpt"
            gsFormula = ""
            Dim wkPreview As New frmPreview()
            wkPreview.Show()
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds TempBudgetReport for the checked report radio. The budget-detail report needs no
    ''' staging rows and returns at once, leaving the table as btnPrint emptied it. One connection
    ''' is opened here, used for every insert and closed at the end.
    ''' </summary>
    Public Sub FillTempTable()

        If radBuddet.Checked Then
            Exit Sub
        End If

        'Set the variables
        Dim wkOleDBcommand As OleDb.OleDbCommand = New OleDbCommand
        Dim wkOleDBconn As Object
        wkOleDBconn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                          "Data Source=" & gsDBFile & ";" & _
                                          "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim wkDeleteQuery As String = ""
        wkDeleteQuery = "DELETE * FROM TempBudgetReport"
        ' This delete repeats the one in btnPrint, so the table is empty before inserting even
        ' when FillTempTable is called on its own.
        wkOleDBconn.Open()
        wkOleDBcommand = New OleDbCommand(wkDeleteQuery, wkOleDBconn)
        wkOleDBcommand.ExecuteNonQuery()

        Application.DoEvents()


        'GET all costs for Bride and Groom, whether paid or not
        If radBgover.Checked Or radBgweek.Checked Or radBgmonth.Checked Then
            Dim wkConnString As String
            Dim wkSelstr As String
            wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & gsDBFile & ";" & _
               "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            ' The bride-and-groom reports (overdue, weekly, monthly) share this query: cost rows
            ' where any of the six payment slots has its BG flag set to Y. Each slot is then
            ' checked separately, because a row matched through one slot may have other slots that
            ' are not flagged.
            wkSelstr = "SELECT Category.CatNam, Category.CatID, * FROM Costs INNER JOIN Category ON Costs.CatID = Category.CatID WHERE (((Costs.DepPayBG)='Y')) OR (((Costs.BalPayBG)='Y')) OR (((Costs.AddPay1BG)='Y')) OR (((Costs.AddPay2BG)='Y')) OR (((Costs.AddPay3BG)='Y')) OR (((Costs.AddPay4BG)='Y'));"
            Dim wkDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
            Dim wkDataTable As DataTable = New DataTable()
            wkDataAdapter.Fill(wkDataTable)
            If wkDataTable.Rows.Count <> 0 Then
                Dim wkDataRow As DataRow
                Dim wkDataRow1 As DataRow
                Dim wkCounter As Integer = 0
                For Each wkDataRow In wkDataTable.Rows
                    wkDataRow1 = wkDataTable.Rows(wkCounter)

                    'Process the Entries
                    'DEPOSIT
                    If wkDataRow1("DepDue") <> "" And wkDataRow1("DepVal") <> 0 Then
                        'They have not paid the deposit
                        If wkDataRow1("DepPayBG") = "Y" And wkDataRow1("DepPaid") = "" Then
                            ' A slot is listed when its due date text and amount are both set, its
                            ' BG flag is Y and its paid field is empty. Example: DepVal 200, with
                            ' DepDue set, DepPayBG Y and DepPaid empty, adds one Deposit row of
                            ' 200. No date filter applies in this branch, so past and future dues
                            ' both appear.
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("DepVal") & ",'Deposit','" & Convert.ToDateTime(wkDataRow1("DepDue")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            ' CatNam goes in through the ? parameter, while CatID (column 1 of the
                            ' select), the amount and the due date are concatenated into the SQL.
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    'Remaining Balance
                    If wkDataRow1("BalDue") <> "" And wkDataRow1("RemBal") <> 0 Then
                        'They have not paid
                        If wkDataRow1("BalPayBG") = "Y" And wkDataRow1("BalFullPaid") = "" Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("RemBal") & ",'Remaining Balance','" & Convert.ToDateTime(wkDataRow1("BalDue")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '1st additional
                    If wkDataRow1("AddPay1Due") <> "" And wkDataRow1("AddPay1") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay1BG") = "Y" And wkDataRow1("AddPay1Paid") = "" Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay1") & ",'1st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay1Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '2nd additional
                    If wkDataRow1("AddPay2Due") <> "" And wkDataRow1("AddPay2") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay2BG") = "Y" And wkDataRow1("AddPay2Paid") = "" Then
                            ' PayType is stored exactly as written in these literals, so anything
                            ' that groups or filters on it depends on these strings.
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay2") & ",'2st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay2Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '3rd additional
                    If wkDataRow1("AddPay3Due") <> "" And wkDataRow1("AddPay3") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay3BG") = "Y" And wkDataRow1("AddPay3Paid") = "" Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay3") & ",'3st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay3Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '4th additional
                    If wkDataRow1("AddPay4Due") <> "" And wkDataRow1("AddPay4") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay4BG") = "Y" And wkDataRow1("AddPay4Paid") = "" Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay4") & ",'4st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay4Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    wkCounter = wkCounter + 1

                Next wkDataRow


            End If

            'Deposits and Remaining Balance due in past, not paid Other
        ElseIf radOtherover.Checked Then
            Dim wkConnString As String
            Dim wkSelstr As String
            wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & gsDBFile & ";" & _
               "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            ' Other-payer query: cost rows where any slot's BG flag is not Y. Each slot is checked
            ' again below.
            wkSelstr = "SELECT Category.CatNam, Category.CatID, * FROM Costs INNER JOIN Category ON Costs.CatID = Category.CatID WHERE (((Costs.DepPayBG)<>'Y')) OR (((Costs.BalPayBG)<>'Y')) OR (((Costs.AddPay1BG)<>'Y')) OR (((Costs.AddPay2BG)<>'Y')) OR (((Costs.AddPay3BG)<>'Y')) OR (((Costs.AddPay4BG)<>'Y'));"
            Dim wkDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
            Dim wkDataTable As DataTable = New DataTable()
            wkDataAdapter.Fill(wkDataTable)
            If wkDataTable.Rows.Count <> 0 Then
                Dim wkDataRow As DataRow
                Dim wkDataRow1 As DataRow
                Dim wkCounter As Integer = 0
                For Each wkDataRow In wkDataTable.Rows
                    wkDataRow1 = wkDataTable.Rows(wkCounter)

                    'Process the Entries
                    'DEPOSIT
                    If wkDataRow1("DepDue") <> "" And wkDataRow1("DepVal") <> 0 Then
                        'They have not paid the deposit
                        If wkDataRow1("DepPayBG") <> "Y" And wkDataRow1("DepPaid") = "" And Convert.ToDateTime(wkDataRow1("DepDue")) <= Today Then
                            ' Unlike the bride-and-groom branch, a slot is listed only if its due
                            ' date is today or earlier, so only overdue payments appear. VB's And
                            ' evaluates every operand, so Convert.ToDateTime runs on any non-empty
                            ' due text even when the flag test fails; that text must parse as a
                            ' date.
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("DepVal") & ",'Deposit','" & Convert.ToDateTime(wkDataRow1("DepDue")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    'Remaining Balance
                    If wkDataRow1("BalDue") <> "" And wkDataRow1("RemBal") <> 0 Then
                        'They have not paid
                        If wkDataRow1("BalPayBG") <> "Y" And wkDataRow1("BalFullPaid") = "" And Convert.ToDateTime(wkDataRow1("BalDue")) <= Today Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("RemBal") & ",'Remaining Balance','" & Convert.ToDateTime(wkDataRow1("BalDue")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '1st additional
                    If wkDataRow1("AddPay1Due") <> "" And wkDataRow1("AddPay1") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay1BG") <> "Y" And wkDataRow1("AddPay1Paid") = "" And Convert.ToDateTime(wkDataRow1("AddPay1Due")) <= Today Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay1") & ",'1st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay1Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '2nd additional
                    If wkDataRow1("AddPay2Due") <> "" And wkDataRow1("AddPay2") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay2BG") <> "Y" And wkDataRow1("AddPay2Paid") = "" And Convert.ToDateTime(wkDataRow1("AddPay2Due")) <= Today Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay2") & ",'2st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay2Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '3rd additional
                    If wkDataRow1("AddPay3Due") <> "" And wkDataRow1("AddPay3") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay3BG") <> "Y" And wkDataRow1("AddPay3Paid") = "" And Convert.ToDateTime(wkDataRow1("AddPay3Due")) <= Today Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay3") & ",'3st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay3Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    '4th additional
                    If wkDataRow1("AddPay4Due") <> "" And wkDataRow1("AddPay4") <> 0 Then
                        'They have not paid
                        If wkDataRow1("AddPay4BG") <> "Y" And wkDataRow1("AddPay4Paid") = "" And Convert.ToDateTime(wkDataRow1("AddPay4Due")) <= Today Then
                            wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, AmountDue, PayType, DueDate) VALUES (?," & _
                             wkDataRow1(1) & "," & wkDataRow1("AddPay4") & ",'4st Additional','" & Convert.ToDateTime(wkDataRow1("AddPay4Due")) & "')"
                            wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                            wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                            wkOleDBcommand.ExecuteNonQuery()
                        End If
                    End If

                    wkCounter = wkCounter + 1

                Next wkDataRow


            End If

            'GET amounts paid Bride and Groom
        ElseIf radBgpaid.Checked Then
            Dim wkConnString As String
            Dim wkSelstr As String
            wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & gsDBFile & ";" & _
               "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            ' Same row selection as the bride-and-groom overdue branch, but instead of one row per
            ' unpaid slot it writes one row per cost with paid and unpaid totals.
            wkSelstr = "SELECT Category.CatNam, Category.CatID, * FROM Costs INNER JOIN Category ON Costs.CatID = Category.CatID WHERE (((Costs.DepPayBG)='Y')) OR (((Costs.BalPayBG)='Y')) OR (((Costs.AddPay1BG)='Y')) OR (((Costs.AddPay2BG)='Y')) OR (((Costs.AddPay3BG)='Y')) OR (((Costs.AddPay4BG)='Y'));"
            Dim wkDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
            Dim wkDataTable As DataTable = New DataTable()
            wkDataAdapter.Fill(wkDataTable)
            If wkDataTable.Rows.Count <> 0 Then
                Dim wkDataRow As DataRow
                Dim wkDataRow1 As DataRow
                Dim wkCounter As Integer = 0
                For Each wkDataRow In wkDataTable.Rows
                    wkDataRow1 = wkDataTable.Rows(wkCounter)

                    'Process the Entries
                    Dim wkPaid As Decimal = 0
                    Dim wkToPay As Decimal = 0


                    ' A slot counts as paid when its paid field is non-empty and as unpaid when it
                    ' is empty, and only if it is flagged Y and its amount is non-zero. Example:
                    ' DepVal 200 with DepPaid set and RemBal 800 with BalFullPaid empty, both
                    ' flagged Y, give Paid 200 and ToPay 800.
                    If wkDataRow1("DepPaid") <> "" And wkDataRow1("DepPayBG") = "Y" And wkDataRow1("DepVal") <> 0 Then
                        'The have deposit has been paid
                        wkPaid = wkPaid + wkDataRow1("DepVal")
                    End If

                    If wkDataRow1("DepPaid") = "" And wkDataRow1("DepPayBG") = "Y" And wkDataRow1("DepVal") <> 0 Then
                        'The have deposit has not  been paid
                        wkToPay = wkToPay + wkDataRow1("DepVal")
                    End If

                    'Remaining Balance
                    If wkDataRow1("BalFullPaid") <> "" And wkDataRow1("BalPayBG") = "Y" And wkDataRow1("RemBal") <> 0 Then
                        'The have paid
                        wkPaid = wkPaid + wkDataRow1("RemBal")
                    End If
                    If wkDataRow1("BalFullPaid") = "" And wkDataRow1("BalPayBG") = "Y" And wkDataRow1("RemBal") <> 0 Then
                        'The have not paid
                        wkToPay = wkToPay + wkDataRow1("RemBal")
                    End If

                    '1st additional
                    If wkDataRow1("AddPay1Paid") <> "" And wkDataRow1("AddPay1BG") = "Y" And wkDataRow1("AddPay1") <> 0 Then
                        'The have paid
                        wkPaid = wkPaid + wkDataRow1("AddPay1")
                    End If
                    If wkDataRow1("AddPay1Paid") = "" And wkDataRow1("AddPay1BG") = "Y" And wkDataRow1("AddPay1") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay1")
                    End If

                    '2nd additional
                    If wkDataRow1("AddPay2Paid") <> "" And wkDataRow1("AddPay2BG") = "Y" And wkDataRow1("AddPay2") <> 0 Then
                        'They  paid
                        wkPaid = wkPaid + wkDataRow1("AddPay2")
                    End If
                    If wkDataRow1("AddPay2Paid") = "" And wkDataRow1("AddPay2BG") = "Y" And wkDataRow1("AddPay2") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay2")
                    End If

                    '3rd additional
                    If wkDataRow1("AddPay3Paid") <> "" And wkDataRow1("AddPay3BG") = "Y" And wkDataRow1("AddPay3") <> 0 Then
                        'They paid
                        wkPaid = wkPaid + wkDataRow1("AddPay3")
                    End If
                    If wkDataRow1("AddPay3Paid") = "" And wkDataRow1("AddPay3BG") = "Y" And wkDataRow1("AddPay3") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay3")
                    End If

                    '4th additional
                    If wkDataRow1("AddPay4Paid") <> "" And wkDataRow1("AddPay4BG") = "Y" And wkDataRow1("AddPay4") <> 0 Then
                        'They have paid
                        wkPaid = wkPaid + wkDataRow1("AddPay4")
                    End If
                    If wkDataRow1("AddPay4Paid") = "" And wkDataRow1("AddPay4BG") = "Y" And wkDataRow1("AddPay4") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay4")
                    End If


                    'Insert  the record into the file
                    wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, Paid, ToPay) VALUES (?," & _
                     wkDataRow1(1) & "," & wkPaid & "," & wkToPay & ")"

                    ' A row is inserted for every matched cost, even when both sums are 0.
                    wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                    wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                    wkOleDBcommand.ExecuteNonQuery()

                    wkCounter = wkCounter + 1

                Next wkDataRow


            End If


            'GET amounts paid  others
        ElseIf radOtherpaid.Checked Then
            Dim wkConnString As String
            Dim wkSelstr As String
            wkConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & gsDBFile & ";" & _
               "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            ' Mirrors the bride-and-groom paid branch for slots whose BG flag is not Y.
            wkSelstr = "SELECT Category.CatNam, Category.CatID, * FROM Costs INNER JOIN Category ON Costs.CatID = Category.CatID WHERE (((Costs.DepPayBG)<>'Y')) OR (((Costs.BalPayBG)<>'Y')) OR (((Costs.AddPay1BG)<>'Y')) OR (((Costs.AddPay2BG)<>'Y')) OR (((Costs.AddPay3BG)<>'Y')) OR (((Costs.AddPay4BG)<>'Y'));"
            Dim wkDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(wkSelstr, wkConnString)
            Dim wkDataTable As DataTable = New DataTable()
            wkDataAdapter.Fill(wkDataTable)
            If wkDataTable.Rows.Count <> 0 Then
                Dim wkDataRow As DataRow
                Dim wkDataRow1 As DataRow
                Dim wkCounter As Integer = 0
                For Each wkDataRow In wkDataTable.Rows
                    wkDataRow1 = wkDataTable.Rows(wkCounter)

                    'Process the Entries
                    Dim wkPaid As Decimal = 0
                    Dim wkToPay As Decimal = 0


                    ' Same paid and unpaid rule as above, with the flag test reversed.
                    If wkDataRow1("DepPaid") <> "" And wkDataRow1("DepPayBG") <> "Y" And wkDataRow1("DepVal") <> 0 Then
                        'The have paid
                        wkPaid = wkPaid + wkDataRow1("DepVal")
                    End If

                    If wkDataRow1("DepPaid") = "" And wkDataRow1("DepPayBG") <> "Y" And wkDataRow1("DepVal") <> 0 Then
                        'The have not paid
                        wkToPay = wkToPay + wkDataRow1("DepVal")
                    End If

                    'Remaining Balance
                    If wkDataRow1("BalFullPaid") <> "" And wkDataRow1("BalPayBG") <> "Y" And wkDataRow1("RemBal") <> 0 Then
                        'The have paid
                        wkPaid = wkPaid + wkDataRow1("RemBal")
                    End If
                    If wkDataRow1("BalFullPaid") = "" And wkDataRow1("BalPayBG") <> "Y" And wkDataRow1("RemBal") <> 0 Then
                        'The have not paid
                        wkToPay = wkToPay + wkDataRow1("RemBal")
                    End If

                    '1st additional
                    If wkDataRow1("AddPay1Paid") <> "" And wkDataRow1("AddPay1BG") <> "Y" And wkDataRow1("AddPay1") <> 0 Then
                        'The have paid
                        wkPaid = wkPaid + wkDataRow1("AddPay1")
                    End If
                    If wkDataRow1("AddPay1Paid") = "" And wkDataRow1("AddPay1BG") <> "Y" And wkDataRow1("AddPay1") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay1")
                    End If

                    '2nd additional
                    If wkDataRow1("AddPay2Paid") <> "" And wkDataRow1("AddPay2BG") <> "Y" And wkDataRow1("AddPay2") <> 0 Then
                        'They have paid
                        wkPaid = wkPaid + wkDataRow1("AddPay2")
                    End If
                    If wkDataRow1("AddPay2Paid") = "" And wkDataRow1("AddPay2BG") <> "Y" And wkDataRow1("AddPay2") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay2")
                    End If

                    '3rd additional
                    If wkDataRow1("AddPay3Paid") <> "" And wkDataRow1("AddPay3BG") <> "Y" And wkDataRow1("AddPay3") <> 0 Then
                        'They paid
                        wkPaid = wkPaid + wkDataRow1("AddPay3")
                    End If
                    If wkDataRow1("AddPay3Paid") = "" And wkDataRow1("AddPay3BG") <> "Y" And wkDataRow1("AddPay3") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay3")
                    End If

                    '4th additional
                    If wkDataRow1("AddPay4Paid") <> "" And wkDataRow1("AddPay4BG") <> "Y" And wkDataRow1("AddPay4") <> 0 Then
                        'They have paid
                        wkPaid = wkPaid + wkDataRow1("AddPay4")
                    End If
                    If wkDataRow1("AddPay4Paid") = "" And wkDataRow1("AddPay4BG") <> "Y" And wkDataRow1("AddPay4") <> 0 Then
                        'They have not paid
                        wkToPay = wkToPay + wkDataRow1("AddPay4")
                    End If


                    'Insert  the record into the file
                    If wkPaid <> 0 Or wkToPay <> 0 Then
                        ' Costs with nothing paid or due from other payers are skipped here, so a
                        ' cost matched only through a slot with a zero amount writes no row.
                        wkSelstr = "INSERT INTO TempBudgetReport (CatNam, CatID, Paid, ToPay) VALUES (?," & _
                         wkDataRow1(1) & "," & wkPaid & "," & wkToPay & ")"

                        wkOleDBcommand = New OleDb.OleDbCommand(wkSelstr, wkOleDBconn)
                        wkOleDBcommand.Parameters.AddWithValue("?", wkDataRow1("CatNam"))
                        wkOleDBcommand.ExecuteNonQuery()
                    End If

                    wkCounter = wkCounter + 1

                Next wkDataRow


            End If
        End If

        ' This single close covers every branch, including the case where the checked radio
        ' matched none of them.
        wkOleDBconn.Close()

    End Sub

    ''' <summary>
    ''' Switches to edit mode and disables the main-menu and report buttons until btnSave finishes.
    ''' Actual is editable only in OWN mode, Difference stays read-only in both modes, and Paid and
    ''' Unpaid are always editable.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        'Allow amendments to the Grid data
        btnUpdate.Enabled = False
        btnUpdate.Visible = False
        btnSave.Enabled = True
        btnSave.Visible = True
        DataGridView1.ReadOnly = False
        btnMainMenu.Enabled = False
        btnReports.Enabled = False

        'Check the correct columns are read only
        If radAuto.Checked Then
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).ReadOnly = False
        End If

        If radOwn.Checked Then
            DataGridView1.Columns(2).ReadOnly = False
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).ReadOnly = False
        End If

    End Sub

    ''' <summary>
    ''' The confirmation shows only after sbSaveData returns. If saving throws, the message and the
    ''' return to view mode are both skipped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        'Insert data to database
        Call sbSaveData()

        MessageBox.Show("Data saved successfully", _
                 "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Set buttons after save
        btnUpdate.Enabled = True
        btnUpdate.Visible = True
        btnSave.Enabled = False
        btnSave.Visible = False

        btnMainMenu.Enabled = True
        btnReports.Enabled = True

    End Sub
End Class
