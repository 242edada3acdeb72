' Keeps the wedding's supplier costs on one form that switches between panels: the cost list, an
' edit panel for a cost's deposit and balance, a panel for up to four additional payments, and a
' report chooser. Each switch shows one panel, brings it to the front and hides the ones it came
' from. Leaving an edit panel by Save or Back reloads the list through DisplayData, so the grid
' matches the database after every write. Edit, Additional Payments, Delete and both saves find
' their cost through the CostID in hidden grid column 4 of the current row, so the list must be
' loaded before any of them runs. Check box handlers keep the date pickers' visibility and the six
' Y/N flag fields in step with the boxes, and the save routines read those fields; the shared
' glCatID decides whether the list, new costs and reports are limited to one category.
Partial Public Class frmCosts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the form gains focus, so a name or date changed on another form shows on
    ''' return. With no wedding date the date label is cleared instead of reading "on  ( days to
    ''' go)".
    ''' </summary>
    Private Sub frmCosts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole program at once, so any other open form goes with it.
    ''' </summary>
    Private Sub frmCosts_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'if close button clicked then end program
        End
    End Sub

    ' 'Y' when the bride and groom pay that payment, 'N' when not; each follows its check box.
    Private msDepPayBG As String = "N"
    ''' <summary>
    ''' These flags change only in their boxes' CheckedChanged handlers. Edit and Additional
    ''' Payments set the boxes from the stored row, so each flag matches its box, and a save that
    ''' never touches a box writes back the stored value.
    ''' </summary>
    Private msBalPayBG As String = "N"
    Private msAddPay1BG As String = "N"
    Private msAddPay2BG As String = "N"
    Private msAddPay3BG As String = "N"
    Private msAddPay4BG As String = "N"

    Private Sub frmCosts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As OleDb.OleDbDataAdapter
        Dim dt As DataTable

        ' CatID comes with each supplier, for a cost added from the main menu (see btnSaveCosts).
        da = New OleDb.OleDbDataAdapter("SELECT SupID, SupNam, CatID FROM Suppliers ORDER BY SupNam;", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        ' Binding the whole table keeps CatID reachable through SelectedItem, a DataRowView, while
        ' SelectedValue gives SupID.
        dt = New DataTable
        da.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        DisplayData()
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only controls placed directly on the form are recoloured. Controls inside a panel are
        ' that panel's children and keep their own colours, though the panels take the form's
        ' background.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Label Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub

    ''' <summary>
    ''' The main menu takes this form's position and size, so the change of screen looks like one
    ''' window; this form is then disposed. frmMainMenu is the default instance, so the existing
    ''' menu is shown again rather than a new one created.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        'open main menu form
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns from the report chooser to the cost list.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Shown is raised only on the first display, so the form always opens with the cost list in
    ''' front.
    ''' </summary>
    Private Sub frmCosts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlReports.Visible = True
    End Sub

    ''' <summary>
    ''' Does the same as btnMainMenu2_Click, for a second main menu button.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'open main menu form
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' Reports are refused while the list is empty, for example when the current category has
        ' no costs.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Costs.  Please add a Cost first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            pnlReports.Visible = True
            pnlReports.BringToFront()
            pnlCosts.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps Balance (column 3) equal to Total cost (column 1) minus Paid (column 2) for the
    ''' changed row.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        'when paid value changed then update balance outstanding column
        Dim dBalanceOutstanding As Decimal
        Dim dValue As Decimal
        Dim dPaid As Decimal
        ' Row -1 is the header row, which has no cell values to read.
        If e.RowIndex = -1 Then Exit Sub
        ' A non-numeric or empty cell leaves its Decimal at 0. For example, a total of 500 with an
        ' empty Paid gives a balance of 500.
        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(1).Value) Then dValue = CDec(DataGridView1.Rows(e.RowIndex).Cells(1).Value)
        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(2).Value) Then dPaid = CDec(DataGridView1.Rows(e.RowIndex).Cells(2).Value)
        dBalanceOutstanding = dValue - dPaid
        ' Writing column 3 raises this handler again for the same row, which recomputes the same
        ' balance from columns 1 and 2.
        DataGridView1.Rows(e.RowIndex).Cells(3).Value = dBalanceOutstanding
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        'open the help file for the current panel displayed

        HelpProvider1.HelpNamespace = gsHelpFile
        ' Panels are tested in a fixed order, so if more than one is visible the cost list's topic
        ' wins. If none is visible, no help opens.
        If pnlCosts.Visible = True Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.Topic, "topic files\costs.htm")
        ElseIf pnlReports.Visible = True Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.Topic, "topic files\costreps.htm")
        ElseIf pnlCostMnt.Visible = True Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.Topic, "topic files\addcosts.htm")
        ElseIf pnlAdditionalPayments.Visible = True Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.Topic, "topic files\addpay.htm")
        End If
    End Sub
    ''' <summary>
    ''' Fills the list with the costs of the category in glCatID, or with every cost when it is 0
    ''' (opened from the main menu). Columns 0-3 are shown: supplier, total cost, paid and balance.
    ''' Column 4 is CostID, which Edit, Additional Payments and Delete read; the rest are hidden and
    ''' used to work out what has been paid.
    ''' </summary>
    Private Sub DisplayData()
        Dim da As OleDb.OleDbDataAdapter
        Dim sSQL, sConnString As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim dPaid, dTotal As Decimal

        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        ' Paid and Balance are DepVal and RemBal under new names only so the grid gets those
        ' columns in positions 2 and 3; the loop below overwrites both. DepVal and RemBal are
        ' selected again as hidden columns so the loop can read the real amounts.
        sSQL = "SELECT Suppliers.SupNam, Costs.TotCos, Costs.DepVal AS Paid, Costs.RemBal AS Balance, Costs.CostID, " & _
        "Costs.DepVal, Costs.DepPaid, Costs.RemBal, Costs.BalFullPaid, Costs.AddPay1, Costs.AddPay1Paid, Costs.AddPay2, Costs.AddPay2Paid, " & _
        "Costs.AddPay3, Costs.AddPay3Paid, Costs.AddPay4, Costs.AddPay4Paid FROM Costs INNER JOIN Suppliers ON Costs.SupID = Suppliers.SupID"
        ' The filter and its parameter are added under the same test, so the single ? always has
        ' exactly one value.
        If glCatID <> 0 Then sSQL = sSQL & " WHERE Costs.CatID = ?"
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        If glCatID <> 0 Then da.SelectCommand.Parameters.AddWithValue("@CatID", glCatID)
        dt = New DataTable
        ' Clearing mMode here means every path that reloads the list also forgets ADD or EDIT.
        mMode = ""
        da.Fill(dt)
        ' A payment counts as paid once it has a paid date. Paid and balance (total cost less paid)
        ' are worked out in the table before it is shown: setting a shown cell raises
        ' DataGridView1_CellValueChanged, which sets column 3 and so raises itself again.
        For Each dr In dt.Rows
            ' Example: total 1000, deposit 200 with a paid date, balance 800 with none, AddPay1 50
            ' with a paid date. Paid = 200 + 50 = 250 and Balance = 1000 - 250 = 750.
            dPaid = 0
            ' The comparisons with '' rely on every date column holding a string. The save
            ' routines write '' rather than Null for an unset date.
            If dr("DepPaid") <> "" Then dPaid = dPaid + dr("DepVal")
            If dr("BalFullPaid") <> "" Then dPaid = dPaid + dr("RemBal")
            ' The four additional payments are read through column names built from the loop
            ' number, AddPay1 to AddPay4 and AddPay1Paid to AddPay4Paid.
            For i = 1 To 4
                If dr("AddPay" & i & "Paid") <> "" Then dPaid = dPaid + dr("AddPay" & i)
            Next
            dr("Paid") = dPaid
            dr("Balance") = dr("TotCos") - dPaid
            ' dTotal adds up every listed cost, paid or not, for the total label. With a category
            ' filter it covers only that category.
            dTotal = dTotal + dr("TotCos")
        Next
        DataGridView1.DataSource = dt
        DataGridView1.Columns(0).HeaderText = "Supplier"
        DataGridView1.Columns(1).HeaderText = "Total cost"
        DataGridView1.Columns(2).HeaderText = "Paid"
        DataGridView1.Columns(3).HeaderText = "Balance"
        ' Columns 1 to 3 are money and show two decimals with group separators.
        For i = 1 To 3
            DataGridView1.Columns(i).DefaultCellStyle.Format = "N2"
        Next
        ' Hides CostID and the raw payment columns. Cells(4) of any row still gives its CostID.
        For i = 4 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).Visible = False
        Next
        ' Users cannot type into the grid, so costs change only through the edit panels.
        DataGridView1.ReadOnly = True
        DataGridView1.Font = New Font("Arial", 10)
        lblTotalCosts.Text = "Total Costs: " & Format(dTotal, "N2")
    End Sub

    ''' <summary>
    ''' The Costs row of the cost selected in the list (grid column 4 is its CostID).
    ''' </summary>
    Private Function fnSelectedCost() As DataRow
        Dim da As OleDb.OleDbDataAdapter
        Dim dt As DataTable

        ' Reads the full row from the database rather than from the grid. The grid holds the
        ' computed Paid and Balance and lacks fields such as due dates and payer names.
        da = New OleDb.OleDbDataAdapter("SELECT * FROM Costs WHERE CostID = ?", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        da.SelectCommand.Parameters.AddWithValue("@CostID", DataGridView1.CurrentRow.Cells(4).Value)
        dt = New DataTable
        da.Fill(dt)
        ' The match is on CostID, so one row is expected, and the first row is returned.
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' Shows a stored date ('' = none) in its check box and date picker. Ticking the box shows the
    ''' picker through the box's CheckedChanged.
    ''' </summary>
    Private Sub ShowDate(ByVal sDate As String, ByVal chk As CheckBox, ByVal dat As DateTimePicker)
        ' An empty date leaves the picker's value as it was, so ticking the box later shows the
        ' date the picker last held.
        If sDate = "" Then
            chk.Checked = False
        Else
            chk.Checked = True
            ' The string is turned into a date using the current culture, the same culture
            ' ToShortDateString used when fnDate wrote it.
            dat.Value = sDate
        End If
    End Sub

    ''' <summary>
    ''' A date as the Budget Planner reads it: the picker's short date ("dd/MM/yyyy"), or '' when
    ''' its box is not ticked.
    ''' </summary>
    Private Function fnDate(ByVal chk As CheckBox, ByVal dat As DateTimePicker) As String
        If chk.Checked = True Then
            ' Only the date part is kept; the picker's time of day is dropped.
            Return dat.Value.ToShortDateString()
        Else
            Return ""
        End If
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' ADD makes btnSaveCosts insert a new row. The fields are blanked so nothing from an
        ' earlier edit carries over.
        mMode = "ADD"
        cboSupplier.Text = ""
        ' Clearing the text and setting SelectedIndex to -1 leaves no supplier chosen.
        cboSupplier.SelectedIndex = -1
        txtTotCost.Text = ""
        txtDepositVal.Text = ""
        txtPaidBy.Text = ""
        ' Unticking a box also hides its date picker and, for the two flag boxes, sets the flag to
        ' 'N' through CheckedChanged.
        chkDepPayBG.Checked = False
        chkDepositDue.Checked = False
        chkDepositPaid.Checked = False
        txtRemainingVal.Text = ""
        txtRemainingBy.Text = ""
        chkBalPayBG.Checked = False
        chkRemainingDue.Checked = False
        chkRemainingPaid.Checked = False
        pnlCostMnt.Visible = True
        pnlCostMnt.BringToFront()
        pnlCosts.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnEdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdi.Click
        Dim dr As DataRow

        ' An empty list has no current row to take a CostID from.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Costs.  Please add a Cost first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        dr = fnSelectedCost()
        ' Setting SelectedValue picks the supplier whose SupID matches the stored one.
        cboSupplier.SelectedValue = dr("SupID")
        txtTotCost.Text = dr("TotCos")
        txtDepositVal.Text = dr("DepVal")
        txtPaidBy.Text = dr("DepPaidBy")
        ' Setting the box raises CheckedChanged when its state changes, which updates msDepPayBG
        ' to match.
        chkDepPayBG.Checked = (dr("DepPayBG") = "Y")
        ShowDate(dr("DepDue"), chkDepositDue, datDepositDue)
        ShowDate(dr("DepPaid"), chkDepositPaid, datPaid)
        txtRemainingVal.Text = dr("RemBal")
        txtRemainingBy.Text = dr("BalPaidBy")
        chkBalPayBG.Checked = (dr("BalPayBG") = "Y")
        ShowDate(dr("BalDue"), chkRemainingDue, datRemainingDue)
        ShowDate(dr("BalFullPaid"), chkRemainingPaid, datRemainingPaid)
        ' In EDIT mode, Save updates the cost in the grid's current row, which is the one loaded
        ' here.
        mMode = "EDIT"
        pnlCostMnt.Visible = True
        pnlCostMnt.BringToFront()
        pnlCosts.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Inserts the cost in ADD mode or updates the selected one in EDIT mode. Empty amounts are
    ''' stored as 0, unset dates as '' and the bride and groom flags as 'Y'/'N', so that the Budget
    ''' Planner, which reads every one of these columns, never meets a Null.
    ''' </summary>
    Private Sub btnSaveCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCosts.Click
        Dim cmd As OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        Dim sSQL As String
        Dim lCatID As Long

        ' The supplier is the only required field; every other entry can be left empty.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        ' Empty amounts become "0" in the text boxes themselves, so the amounts on screen match
        ' what is written.
        If txtTotCost.Text = "" Then txtTotCost.Text = "0"
        If txtDepositVal.Text = "" Then txtDepositVal.Text = "0"
        If txtRemainingVal.Text = "" Then txtRemainingVal.Text = "0"
        ' The ? placeholders are bound by position: the twelve values below, then CatID for an
        ' insert or CostID for an update.
        If mMode = "ADD" Then
            ' From the main menu glCatID is 0, so the cost takes its supplier's category, which is
            ' where the Budget Planner looks for it. The additional payments start empty.
            lCatID = glCatID
            ' SelectedItem is a DataRowView of the supplier table bound in Load, so this reads the
            ' chosen supplier's CatID. For example, with glCatID 0 and a supplier in category 3,
            ' the cost is stored under category 3.
            If lCatID = 0 Then lCatID = cboSupplier.SelectedItem("CatID")
            sSQL = "INSERT INTO Costs (SupID, TotCos, DepVal, DepPaidBy, DepPayBG, DepDue, DepPaid, RemBal, BalPaidBy, BalPayBG, BalDue, BalFullPaid, CatID, " & _
            "AddPay1, AddPay1By, AddPay1BG, AddPay1Due, AddPay1Paid, AddPay2, AddPay2By, AddPay2BG, AddPay2Due, AddPay2Paid, " & _
            "AddPay3, AddPay3By, AddPay3BG, AddPay3Due, AddPay3Paid, AddPay4, AddPay4By, AddPay4BG, AddPay4Due, AddPay4Paid) " & _
            "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 0, '', 'N', '', '', 0, '', 'N', '', '', 0, '', 'N', '', '', 0, '', 'N', '', '')"
        Else
            ' An update leaves CatID and the four additional payments unchanged; those payments
            ' are saved by btnSaveAdd_Click.
            sSQL = "UPDATE Costs SET SupID = ?, TotCos = ?, DepVal = ?, DepPaidBy = ?, DepPayBG = ?, DepDue = ?, DepPaid = ?, " & _
            "RemBal = ?, BalPaidBy = ?, BalPayBG = ?, BalDue = ?, BalFullPaid = ? WHERE CostID = ?"
        End If
        con.Open()
        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        ' Amounts go in as the typed text, so converting them to the column types is left to the
        ' database.
        cmd.Parameters.AddWithValue("@TotCos", txtTotCost.Text)
        cmd.Parameters.AddWithValue("@DepVal", txtDepositVal.Text)
        cmd.Parameters.AddWithValue("@DepPaidBy", txtPaidBy.Text)
        cmd.Parameters.AddWithValue("@DepPayBG", msDepPayBG)
        ' fnDate gives '' for an unticked box, so clearing a date removes it from the stored cost.
        cmd.Parameters.AddWithValue("@DepDue", fnDate(chkDepositDue, datDepositDue))
        cmd.Parameters.AddWithValue("@DepPaid", fnDate(chkDepositPaid, datPaid))
        cmd.Parameters.AddWithValue("@RemBal", txtRemainingVal.Text)
        cmd.Parameters.AddWithValue("@BalPaidBy", txtRemainingBy.Text)
        cmd.Parameters.AddWithValue("@BalPayBG", msBalPayBG)
        cmd.Parameters.AddWithValue("@BalDue", fnDate(chkRemainingDue, datRemainingDue))
        cmd.Parameters.AddWithValue("@BalFullPaid", fnDate(chkRemainingPaid, datRemainingPaid))
        If mMode = "ADD" Then
            cmd.Parameters.AddWithValue("@CatID", lCatID)
        Else
            cmd.Parameters.AddWithValue("@CostID", DataGridView1.CurrentRow.Cells(4).Value)
        End If
        cmd.ExecuteNonQuery()
        con.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)

        ' Reloading shows the new or changed cost with recomputed Paid and Balance. DisplayData
        ' also clears mMode.
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlCostMnt.Visible = False
        DisplayData()
    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        ' Nothing is written, so any edits on the panel are dropped.
        mMode = ""
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlCostMnt.Visible = False
        DisplayData()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim cmd As OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Costs.  Please add a Cost first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the Cost?", "PrireVel Wedding Planner", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        con.Open()
        ' The cost is matched by the CostID in the grid's current row. DELETE * FROM is syntax
        ' that Jet accepts.
        cmd = New OleDb.OleDbCommand("DELETE * FROM Costs WHERE CostID = ?", con)
        cmd.Parameters.AddWithValue("@CostID", DataGridView1.CurrentRow.Cells(4).Value)
        cmd.ExecuteNonQuery()
        con.Close()
        ' Reloading removes the deleted cost from the list and from the total.
        DisplayData()
    End Sub

    Private Sub btnAddPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPay.Click
        Dim dr As DataRow

        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Costs.  Please add a Cost first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Fields come from the stored row. The supplier name comes from the grid, since the Costs
        ' row holds only SupID.
        dr = fnSelectedCost()
        lblSupNam.Text = DataGridView1.CurrentRow.Cells(0).Value
        txtValue1.Text = dr("AddPay1")
        txtBy1.Text = dr("AddPay1By")
        ' As in Edit, setting each box refreshes its payment's flag field through CheckedChanged.
        chkAddPay1BG.Checked = (dr("AddPay1BG") = "Y")
        ShowDate(dr("AddPay1Due"), chkDue1, datDue1)
        ShowDate(dr("AddPay1Paid"), chkPaid1, datPaid1)
        txtValue2.Text = dr("AddPay2")
        txtBy2.Text = dr("AddPay2By")
        chkAddPay2BG.Checked = (dr("AddPay2BG") = "Y")
        ShowDate(dr("AddPay2Due"), chkDue2, datDue2)
        ShowDate(dr("AddPay2Paid"), chkPaid2, datPaid2)
        txtValue3.Text = dr("AddPay3")
        txtBy3.Text = dr("AddPay3By")
        chkAddPay3BG.Checked = (dr("AddPay3BG") = "Y")
        ShowDate(dr("AddPay3Due"), chkDue3, datDue3)
        ShowDate(dr("AddPay3Paid"), chkPaid3, datPaid3)
        txtValue4.Text = dr("AddPay4")
        txtBy4.Text = dr("AddPay4By")
        chkAddPay4BG.Checked = (dr("AddPay4BG") = "Y")
        ShowDate(dr("AddPay4Due"), chkDue4, datDue4)
        ShowDate(dr("AddPay4Paid"), chkPaid4, datPaid4)
        ' This panel saves through btnSaveAdd_Click and leaves through btnBack3_Click.
        pnlAdditionalPayments.Visible = True
        pnlAdditionalPayments.BringToFront()
        pnlCosts.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnSaveAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAdd.Click
        Dim cmd As OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        ' Empty amounts become 0 on screen and in the database, so DisplayData always has a number
        ' to add for each payment.
        If txtValue1.Text = "" Then txtValue1.Text = "0"
        If txtValue2.Text = "" Then txtValue2.Text = "0"
        If txtValue3.Text = "" Then txtValue3.Text = "0"
        If txtValue4.Text = "" Then txtValue4.Text = "0"
        con.Open()
        ' One update writes all four additional payments of the cost. The deposit, balance and
        ' category columns are not touched.
        cmd = New OleDb.OleDbCommand("UPDATE Costs SET AddPay1 = ?, AddPay1By = ?, AddPay1BG = ?, AddPay1Due = ?, AddPay1Paid = ?, " & _
        "AddPay2 = ?, AddPay2By = ?, AddPay2BG = ?, AddPay2Due = ?, AddPay2Paid = ?, AddPay3 = ?, AddPay3By = ?, AddPay3BG = ?, AddPay3Due = ?, AddPay3Paid = ?, " & _
        "AddPay4 = ?, AddPay4By = ?, AddPay4BG = ?, AddPay4Due = ?, AddPay4Paid = ? WHERE CostID = ?", con)
        cmd.Parameters.AddWithValue("@AddPay1", txtValue1.Text)
        cmd.Parameters.AddWithValue("@AddPay1By", txtBy1.Text)
        cmd.Parameters.AddWithValue("@AddPay1BG", msAddPay1BG)
        cmd.Parameters.AddWithValue("@AddPay1Due", fnDate(chkDue1, datDue1))
        cmd.Parameters.AddWithValue("@AddPay1Paid", fnDate(chkPaid1, datPaid1))
        cmd.Parameters.AddWithValue("@AddPay2", txtValue2.Text)
        cmd.Parameters.AddWithValue("@AddPay2By", txtBy2.Text)
        cmd.Parameters.AddWithValue("@AddPay2BG", msAddPay2BG)
        cmd.Parameters.AddWithValue("@AddPay2Due", fnDate(chkDue2, datDue2))
        cmd.Parameters.AddWithValue("@AddPay2Paid", fnDate(chkPaid2, datPaid2))
        cmd.Parameters.AddWithValue("@AddPay3", txtValue3.Text)
        cmd.Parameters.AddWithValue("@AddPay3By", txtBy3.Text)
        cmd.Parameters.AddWithValue("@AddPay3BG", msAddPay3BG)
        cmd.Parameters.AddWithValue("@AddPay3Due", fnDate(chkDue3, datDue3))
        cmd.Parameters.AddWithValue("@AddPay3Paid", fnDate(chkPaid3, datPaid3))
        cmd.Parameters.AddWithValue("@AddPay4", txtValue4.Text)
        cmd.Parameters.AddWithValue("@AddPay4By", txtBy4.Text)
        cmd.Parameters.AddWithValue("@AddPay4BG", msAddPay4BG)
        cmd.Parameters.AddWithValue("@AddPay4Due", fnDate(chkDue4, datDue4))
        cmd.Parameters.AddWithValue("@AddPay4Paid", fnDate(chkPaid4, datPaid4))
        ' The cost updated is the grid's current row, the one whose values btnAddPay_Click loaded.
        cmd.Parameters.AddWithValue("@CostID", DataGridView1.CurrentRow.Cells(4).Value)
        cmd.ExecuteNonQuery()
        con.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)

        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlAdditionalPayments.Visible = False
        DisplayData()
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlAdditionalPayments.Visible = False
        ' Nothing is saved here; the reload also clears mMode.
        DisplayData()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Opened from a to-do screen, the reports cover only that screen's category.
        If glCatID = 0 Then
            gsFormula = ""
        Else
            gsFormula = "{Costs.CatID} = " & glCatID
        End If
        ' If no radio button is checked, gsReportFile keeps whatever value it had before.
        If radAllCosts.Checked = True Then gsReportFile = "costs.rpt"
        If radDeposits.Checked = True Then gsReportFile = "costdep.rpt"
        If radRemainingBalances.Checked = True Then gsReportFile = "costrem.rpt"
        ' A new preview form is created on each click, so several previews can be open at once.
        Dim frmP As New frmPreview
        frmP.Show()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' When gbReturnToMenu is False, control goes back to the to-do screen held in gFrmReturnTo;
        ' otherwise it goes to the main menu. Either way the target takes this form's bounds and
        ' this form is disposed.
        If gbReturnToMenu = False Then
            gFrmReturnTo.Show()
            gFrmReturnTo.Top = Me.Top
            gFrmReturnTo.Left = Me.Left
            gFrmReturnTo.Width = Me.Width
            gFrmReturnTo.Height = Me.Height
            Me.Dispose()
        Else
            frmMainMenu.Show()
            frmMainMenu.Top = Me.Top
            frmMainMenu.Left = Me.Left
            frmMainMenu.Width = Me.Width
            frmMainMenu.Height = Me.Height
            Me.Dispose()
        End If
    End Sub

    Private Sub chkDepositDue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDepositDue.CheckedChanged
        ' Each date picker is visible only while its box is ticked, so the '' that fnDate writes
        ' for an unticked box matches what the user sees.
        If chkDepositDue.Checked = True Then datDepositDue.Visible = True Else datDepositDue.Visible = False
    End Sub

    Private Sub chkDepositPaid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDepositPaid.CheckedChanged
        If chkDepositPaid.Checked = True Then datPaid.Visible = True Else datPaid.Visible = False
    End Sub

    Private Sub chkRemainingDue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemainingDue.CheckedChanged
        If chkRemainingDue.Checked = True Then datRemainingDue.Visible = True Else datRemainingDue.Visible = False
    End Sub

    Private Sub chkRemainingPaid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemainingPaid.CheckedChanged
        If chkRemainingPaid.Checked = True Then datRemainingPaid.Visible = True Else datRemainingPaid.Visible = False
    End Sub

    Private Sub chkDue1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDue1.CheckedChanged
        ' Due dates of the additional payments follow the same rule, one box per picker.
        If chkDue1.Checked = True Then datDue1.Visible = True Else datDue1.Visible = False
    End Sub

    Private Sub chkDue2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDue2.CheckedChanged
        If chkDue2.Checked = True Then datDue2.Visible = True Else datDue2.Visible = False
    End Sub

    Private Sub chkDue3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDue3.CheckedChanged
        If chkDue3.Checked = True Then datDue3.Visible = True Else datDue3.Visible = False
    End Sub

    Private Sub chkDue4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDue4.CheckedChanged
        If chkDue4.Checked = True Then datDue4.Visible = True Else datDue4.Visible = False
    End Sub

    Private Sub chkPaid1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaid1.CheckedChanged
        ' Paid dates of the additional payments follow the same rule. A ticked paid box is what
        ' makes DisplayData count that payment as paid.
        If chkPaid1.Checked = True Then datPaid1.Visible = True Else datPaid1.Visible = False
    End Sub

    Private Sub chkPaid2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaid2.CheckedChanged
        If chkPaid2.Checked = True Then datPaid2.Visible = True Else datPaid2.Visible = False
    End Sub

    Private Sub chkPaid3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaid3.CheckedChanged
        If chkPaid3.Checked = True Then datPaid3.Visible = True Else datPaid3.Visible = False
    End Sub

    Private Sub chkPaid4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaid4.CheckedChanged
        If chkPaid4.Checked = True Then datPaid4.Visible = True Else datPaid4.Visible = False
    End Sub

    ' Each "paid for by Bride & Groom?" box keeps the 'Y'/'N' flag that Save writes for its payment.
    Private Sub chkDepPayBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDepPayBG.CheckedChanged
        ' These six handlers are the only places the flag fields change, which keeps each flag
        ' equal to its box.
        If chkDepPayBG.Checked = True Then msDepPayBG = "Y" Else msDepPayBG = "N"
    End Sub

    Private Sub chkBalPayBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBalPayBG.CheckedChanged
        If chkBalPayBG.Checked = True Then msBalPayBG = "Y" Else msBalPayBG = "N"
    End Sub

    Private Sub chkAddPay1BG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddPay1BG.CheckedChanged
        If chkAddPay1BG.Checked = True Then msAddPay1BG = "Y" Else msAddPay1BG = "N"
    End Sub

    Private Sub chkAddPay2BG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddPay2BG.CheckedChanged
        If chkAddPay2BG.Checked = True Then msAddPay2BG = "Y" Else msAddPay2BG = "N"
    End Sub

    Private Sub chkAddPay3BG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddPay3BG.CheckedChanged
        If chkAddPay3BG.Checked = True Then msAddPay3BG = "Y" Else msAddPay3BG = "N"
    End Sub

    Private Sub chkAddPay4BG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddPay4BG.CheckedChanged
        If chkAddPay4BG.Checked = True Then msAddPay4BG = "Y" Else msAddPay4BG = "N"
    End Sub
End Class
