Imports System.Reflection
Imports PrireVel.My

Public Class SuppliersBudgetCalendarTests
    ''' <summary>
    ''' Raises the grid's protected OnCellDoubleClick through reflection, so the form's
    ''' CellDoubleClick handler runs as it does for a real double-click. The current cell is moved
    ''' first because handlers may read it. A hidden column cannot hold the current cell, so column
    ''' 0 of the row is used instead, while the event still carries the requested column.
    ''' </summary>
    Private Shared Sub DoubleClick(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(If(grid.Columns(col).Visible, col, 0))
        UI.Act(Sub() grid.GetType().GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)}))
    End Sub

    ''' <summary>
    ''' Types into a grid cell through its editing control. BeginEdit opens the editor, the text
    ''' goes in, and EndEdit commits it, so the cell's parsing and end-edit handlers run as they
    ''' would after keyboard input.
    ''' </summary>
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(False)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the text of the newest preview window's viewer. The tests look in it for the report
    ''' file name and the selection formula.
    ''' </summary>
    Private Shared Function Preview() As String
        Return Application.OpenForms.OfType(Of frmPreview)().Last().ReportViewer1.Text
    End Function

    ''' <summary>
    ''' Flattens a query result: the fields of a row are joined by spaces and the rows by commas.
    ''' For example, one row of Bloom, 0123 and 12 gives "Bloom 0123 12"; no rows give "".
    ''' </summary>
    Private Shared Function Column(ByVal sql As String) As String
        Return String.Join(",", UI.Query(sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    ' Suppliers ----------------------------------------------------------------------------------

    Private Shared Function AddSupplier(ByVal menu As frmMainMenu, ByVal name As String) As frmSuppliers
        ' Adds a supplier through the form as a user would. Index 11 in the category list stores
        ' CatID 12, which the tests below see as Flowers.
        UI.Click(menu.lblSupp)
        Dim f = MyProject.Forms.frmSuppliers
        UI.Click(f.btnAdd)
        f.txtSupNam.Text = name
        f.txtSupAdd.Text = "1 High St, Town"
        f.txtSupPcd.Text = "AB1 2CD"
        f.cboCategory.SelectedIndex = 11
        UI.Answer("OK")
        UI.Click(f.btnSave)
        Return f
    End Function

    <Fact>
    Public Sub SuppliersAddNeedsCategoryThenEditByDoubleClickAndButton()
        UI.Run(Sub()
                   Dim f = MyProject.Forms.frmSuppliers
                   UI.Click(UI.Start().lblSupp)
                   UI.Click(f.btnAdd)
                   f.txtSupNam.Text = "Bloom"
                   UI.Answer("OK")
                   ' Saving with no category is refused and nothing is stored, so the second save,
                   ' after a category is picked, gives a total of 1.
                   UI.Click(f.btnSave)
                   Assert.Equal("A category must be specified", UI.Messages.Last())
                   f.cboCategory.SelectedIndex = 11
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   Assert.Equal("Total Suppliers: 1", f.lblSuppliers.Text)
                   Assert.Equal("Flowers", f.DataGridView1.Rows(0).Cells(1).Value)
                   ' Double-clicking the first row opens the maintenance panel with that supplier
                   ' loaded.
                   DoubleClick(f.DataGridView1, 0, 0)
                   Assert.True(f.pnlSupMnt.Visible)
                   Assert.Equal("Bloom", f.txtSupNam.Text)
                   f.txtSupTel.Text = "0123"
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   ' After saving, Edit reloads the record, which proves that the telephone number
                   ' and category were written and read back.
                   UI.Click(f.btnEdi)
                   Assert.Equal("0123", f.txtSupTel.Text)
                   Assert.Equal("Flowers", f.cboCategory.Text)
                   Assert.Equal("Bloom 0123 12", Column("SELECT SupNam, SupTel, CatID FROM Suppliers"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SuppliersNotesFilesExportReportsAndCopy()
        UI.Run(Sub()
                   Dim f = AddSupplier(UI.Start(), "Bloom")
                   UI.Click(f.btnNot)
                   f.txtNotes.Text = "Call Tuesday"
                   UI.Answer("OK")
                   UI.Click(f.btnPrintNotes)
                   Assert.Equal("Call Tuesday", Column("SELECT SupNotes FROM Suppliers"))
                   ' Printing notes opens the preview with a selection formula on the supplier's
                   ' id, which is 1 because it is the only supplier in a fresh database.
                   Assert.Contains("{Suppliers.SupID} = 1", Preview())
                   UI.Click(f.btnBack3)

                   UI.Click(f.btnAttFil)
                   f.txtFilePath.Text = IO.Path.GetTempFileName()
                   f.txtDocDes.Text = "Quote"
                   UI.Answer("OK")
                   UI.Click(f.btnSaveDoc)
                   Dim path = f.txtFilePath.Text
                   f.txtFilePath.Text = ""
                   ' The path box was cleared just before, so clicking the document row shows that
                   ' the grid click refills both path and description from the stored file record.
                   f.grdDocs.CurrentCell = f.grdDocs.Rows(0).Cells(1)
                   UI.Act(Sub() f.grdDocs.GetType().GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.grdDocs, {New DataGridViewCellEventArgs(1, 0)}))
                   Assert.Equal(path & "|Quote", f.txtFilePath.Text & "|" & f.txtDocDes.Text)
                   UI.Answer("Yes")
                   UI.Click(f.btnDeleteDoc)
                   Assert.Equal("0", Column("SELECT count(*) FROM SupFiles"))
                   UI.Click(f.btnBack4)

                   UI.Click(f.btnExp)
                   f.SaveFileDialog1.FileName = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".csv")
                   f.radExpNam.Checked = True
                   ' The first reply clicks Save on the file dialog; the second answers the
                   ' message shown after the export.
                   UI.Answer(New Action(Of Form)(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()), "OK")
                   UI.Click(f.btnExport)
                   ' The address contains a comma, so the exported CSV wraps it in quotes while
                   ' the other fields stay bare.
                   Assert.Equal("Name, Address, Postcode|Bloom,""1 High St, Town"",AB1 2CD|", IO.File.ReadAllText(f.SaveFileDialog1.FileName).Replace(vbNewLine, "|"))
                   ' A cancelled dialog writes no file.
                   IO.File.Delete(f.SaveFileDialog1.FileName)
                   UI.Answer(New Action(Of Form)(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()))
                   UI.Click(f.btnExport)
                   Assert.False(IO.File.Exists(f.SaveFileDialog1.FileName))
                   UI.Click(f.btnBack5)

                   UI.Click(f.btnReports)
                   ' The three report radios map, in order, to sup.rpt, supcost.rpt and
                   ' selsup.rpt.
                   Dim radios = {f.radSup, f.radSupCost, f.radSupNotes}
                   For i = 0 To 2
                       radios(i).Checked = True
                       UI.Click(f.btnPrint)
                       Assert.Contains({"sup.rpt", "supcost.rpt", "selsup.rpt"}(i), Preview())
                   Next
                   UI.Click(f.btnBack)
                   UI.Click(f.btnCopy)
                   ' Copy puts name, address and postcode on separate lines of the clipboard.
                   Assert.Equal("Bloom|1 High St, Town|AB1 2CD", Clipboard.GetText().Replace(vbNewLine, "|"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SuppliersFromToDoScreenBackReturnsThere()
        UI.Run(Sub()
                   UI.Click(UI.Start().lblToDo)
                   UI.Click(MyProject.Forms.frmToDoList.lblCeremony)
                   Dim ceremony = MyProject.Forms.frmCeremony
                   UI.Click(ceremony.btnSuppliers)
                   ' Opening the supplier list from a to-do screen hides that screen until Button1
                   ' is clicked.
                   Assert.False(ceremony.Visible)
                   UI.Click(MyProject.Forms.frmSuppliers.Button1)
                   Assert.True(ceremony.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SupplierInUseByCeremonyIsNotDeletedAnUnusedOneIs()
        UI.Run(Sub()
                   Dim f = AddSupplier(UI.Start(), "Bloom")
                   ' A Ceremony row pointing at supplier 1 is enough to block the deletion.
                   UI.Query("INSERT INTO Ceremony (SupID) VALUES (1)")
                   UI.Answer("OK")
                   UI.Click(f.btnDel)
                   Assert.Equal("Supplier cannot be deleted.  It is in use for Ceremony", UI.Messages.Last())
                   UI.Query("DELETE FROM Ceremony")
                   ' With the reference gone, the delete asks for confirmation and the supplier is
                   ' removed.
                   UI.Answer("Yes")
                   UI.Click(f.btnDel)
                   Assert.Equal("Total Suppliers: 0", f.lblSuppliers.Text)
               End Sub)
    End Sub

    ' Budget Planner -----------------------------------------------------------------------------

    Private Shared Function OpenBudget() As frmBudgetPlanner
        Dim menu = UI.Start()
        ' Cost dates are written as dd/MM/yyyy text, one three days in the past and one three days
        ' ahead.
        Dim past = Today.AddDays(-3).ToString("dd/MM/yyyy"), soon = Today.AddDays(3).ToString("dd/MM/yyyy")
        ' Category 12 costs 2000, with a 500 deposit marked paid, a 1500 balance due ahead and an
        ' extra payment of 100 due in the past. Category 14 costs 300, with a 100 deposit due in
        ' the past and a 200 balance due ahead.
        UI.Query("INSERT INTO Costs (TotCos, DepVal, RemBal, CatID, DepPayBG, DepDue, DepPaid, BalPayBG, BalDue, AddPay1, AddPay1Due) VALUES (2000, 500, 1500, 12, 'Y', '" & past & "', '" & past & "', 'Y', '" & soon & "', 100, '" & past & "')")
        UI.Query("INSERT INTO Costs (TotCos, DepVal, RemBal, CatID, DepDue, BalDue) VALUES (300, 100, 200, 14, '" & past & "', '" & soon & "')")
        UI.Click(menu.lblBudPlan)
        Return MyProject.Forms.frmBudgetPlanner
    End Function

    <Fact>
    Public Sub BudgetAutomaticTakesActualFromCostsEditsDifferenceTotalsAndSaves()
        UI.Run(Sub()
                   Dim f = OpenBudget()
                   Dim g = f.DataGridView1
                   Assert.True(f.radAuto.Checked)
                   ' In automatic mode the actual total is the sum of the Costs rows: 2000 + 300 =
                   ' 2,300.00.
                   Assert.Equal("2,300.00", f.txtTotAct.Text)
                   UI.Click(f.btnUpdate)
                   ' Budgets go into column 1 of rows 11 and 13. The difference is budget minus
                   ' actual: row 11 gives 2500 − 2000 = 500 and row 13 gives 250 − 300 = −50, and
                   ' both are recalculated as soon as the cell is committed.
                   Type(g, 11, 1, "2500")
                   Type(g, 13, 1, "250")
                   Assert.Equal(500D, g.Rows(11).Cells(3).Value)
                   Assert.Equal(-50D, g.Rows(13).Cells(3).Value)
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   ' Totals after saving: budget 2500 + 250 = 2,750.00, actual 2,300.00, and
                   ' difference 500 − 50 = 450.00.
                   Assert.Equal("2,750.00|2,300.00|450.00", f.txtTotBud.Text & "|" & f.txtTotAct.Text & "|" & f.txtTotDif.Text)
                   Assert.Equal("12 2500 2000 500 AUTO", Column("SELECT CatID, Bud, Act, Diff, Opt FROM Budget WHERE CatID = 12"))
                   ' The chosen option is stored in BudgetOption as well as on each Budget row.
                   Assert.Equal("AUTO", Column("SELECT DISTINCT BudgetOption FROM BudgetOption"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BudgetOwnOptionKeepsTypedActual()
        UI.Run(Sub()
                   Dim f = OpenBudget()
                   ' In own mode the actual column is typed rather than taken from Costs. So the
                   ' total actual is just the 700 typed on row 0, and its difference is 0 − 700.
                   f.radOwn.Checked = True
                   UI.Click(f.btnUpdate)
                   Type(f.DataGridView1, 0, 2, "700")
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   Assert.Equal("700.00", f.txtTotAct.Text)
                   Assert.Equal("700 -700 OWN", Column("SELECT Act, Diff, Opt FROM Budget WHERE CatID = 1"))
                   Assert.Equal("OWN", Column("SELECT DISTINCT BudgetOption FROM BudgetOption"))
               End Sub)
    End Sub

    <Fact>
    Public Sub BudgetReportsFillTempTableThenPreview()
        UI.Run(Sub()
                   Dim f = OpenBudget()
                   UI.Click(f.btnReports)
                   ' Each expected entry is a report name, a colon, then the TempBudgetReport rows
                   ' as "CatNam AmountDue PayType Paid ToPay", sorted by category and type.
                   ' buddet.rpt leaves the table empty, Flowers' 1st Additional payment of 100
                   ' falls in otherover.rpt, and bgpaid.rpt shows Flowers paid 500 with 1500 to
                   ' pay.
                   Dim expected = {"buddet.rpt:", "bgover.rpt:Flowers 1500 Remaining Balance 0 0", "otherover.rpt:Flowers 100 1st Additional 0 0,Wedding Cake 100 Deposit 0 0",
                                   "bgpaid.rpt:Flowers 0  500 1500", "otherpaid.rpt:Flowers 0  0 100,Wedding Cake 0  0 300",
                                   "bgweek.rpt:Flowers 1500 Remaining Balance 0 0", "bgmonth.rpt:Flowers 1500 Remaining Balance 0 0"}
                   Dim radios = {f.radBuddet, f.radBgover, f.radOtherover, f.radBgpaid, f.radOtherpaid, f.radBgweek, f.radBgmonth}
                   For i = 0 To 6
                       radios(i).Checked = True
                       UI.Click(f.btnPrint)
                       Assert.Contains(expected(i).Split(":"c)(0), Preview())
                       ' The table is checked after every print, and its rows differ from report
                       ' to report, so each print must rebuild it rather than keep the previous
                       ' report's rows.
                       Assert.Equal(expected(i), expected(i).Split(":"c)(0) & ":" & Column("SELECT CatNam, AmountDue, PayType, Paid, ToPay FROM TempBudgetReport ORDER BY CatNam, PayType"))
                   Next
               End Sub)
    End Sub

    ' Countdown Calendar -------------------------------------------------------------------------

    Private Shared Function OpenCalendar() As frmCountdownCalendar
        Dim menu = UI.Start(30)
        ' Calendar dates are written as yyyy-MM-dd text with a midnight time. The consultation is
        ' set ten days ahead, and the booking confirmation ten days back and already marked
        ' complete.
        UI.Query("UPDATE CountdownCalendar SET CCDate = '" & Today.AddDays(10).ToString("yyyy-MM-dd") & " 00:00:00', CCInclude = 'Y' WHERE CCAutoSource = 'Venue.ConDat'")
        UI.Query("UPDATE CountdownCalendar SET CCDate = '" & Today.AddDays(-10).ToString("yyyy-MM-dd") & " 00:00:00', CCInclude = 'Y', CCComFlg = 'Y' WHERE CCAutoSource = 'Venue.BkCon'")
        UI.Click(menu.lblCount)
        Return MyProject.Forms.frmCountdownCalendar
    End Function

    Private Shared Function Tasks(ByVal f As frmCountdownCalendar) As String
        ' Column 4 holds the task text; the grid's blank new row is skipped.
        Return String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(4).Value.ToString()))
    End Function

    <Fact>
    Public Sub CalendarListsAllIncompleteAndDateRangeIncludingItsLastDayThenPrints()
        UI.Run(Sub()
                   Dim f = OpenCalendar()
                   f.optAllTim.Checked = True
                   ' All time lists both Venue entries and the Wedding date entry.
                   Assert.Equal("Venue booking confirmed,Venue consultation,Wedding date", Tasks(f))
                   f.chkIncomplete.Checked = True
                   ' Incomplete drops the booking confirmation, whose CCComFlg is 'Y'.
                   Assert.Equal("Venue consultation,Wedding date", Tasks(f))
                   f.chkIncomplete.Checked = False
                   f.optSelMon.Checked = True
                   f.datFromDat.Value = Today.AddDays(-10)
                   f.datToDat.Value = Today.AddDays(10)
                   ' The range includes its last day: with To at +10 the consultation dated +10 is
                   ' listed, and at +9 it is not.
                   Assert.Equal("Venue booking confirmed,Venue consultation", Tasks(f))
                   f.datToDat.Value = Today.AddDays(9)
                   Assert.Equal("Venue booking confirmed", Tasks(f))
                   ' Printing uses calmonth.rpt with a selection formula that compares CCDate
                   ' against cdate values taken from the pickers.
                   UI.Click(f.btnPrintMonth)
                   Assert.Contains("calmonth.rpt", Preview())
                   Assert.Contains("{CountdownCalendar.CCDate} >= cdate(", Preview())
                   ' A range into 2030 still ends in 2030, not 1930.
                   UI.Query("UPDATE CountdownCalendar SET CCDate = '2030-01-10 00:00:00' WHERE CCAutoSource = 'Venue.ConDat'")
                   f.datFromDat.Value = New Date(2029, 12, 1)
                   f.datToDat.Value = New Date(2030, 1, 31)
                   Assert.Equal("Venue consultation", Tasks(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub CalendarAddOwnLineCompleteSaveThenDeletedLineStaysDeleted()
        UI.Run(Sub()
                   Dim f = OpenCalendar()
                   f.optAllTim.Checked = True
                   UI.Click(f.btnUpdate)
                   ' The grid is bound to a DataTable, so rows added to the table appear in the
                   ' grid; column 1 is the date and column 4 the text.
                   Dim table = DirectCast(f.DataGridView1.DataSource, DataTable)
                   table.Rows.Add(Nothing, Today.AddDays(5), Nothing, Nothing, "Buy shoes")
                   ' A line without a date is not stored: after saving, only Buy shoes has an
                   ' empty CCAutoUser.
                   table.Rows.Add(Nothing, Nothing, Nothing, Nothing, "No date yet")
                   ' Double-clicking column 7 of row 1, the consultation, marks it complete, so it
                   ' joins the booking confirmation among the rows with CCComFlg 'Y'.
                   DoubleClick(f.DataGridView1, 7, 1)
                   UI.Answer("OK")
                   UI.Click(f.btnSaver)
                   Assert.Equal("Buy shoes", Column("SELECT CCText FROM CountdownCalendar WHERE CCAutoUser = ''"))
                   Assert.Equal("Venue booking confirmed,Venue consultation", Column("SELECT CCText FROM CountdownCalendar WHERE CCComFlg = 'Y' ORDER BY CCText"))

                   UI.Click(f.btnUpdate)
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
                   UI.Answer("OK")
                   ' Row 0 is an automatic entry, so the deletion is refused with a message.
                   UI.Click(f.btnDeleteLine)
                   Assert.Equal("Automatic entries cannot be deleted.", UI.Messages.Last())
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(1)
                   ' Row 1 is now the user line Buy shoes. The delete is confirmed with Yes, and
                   ' the message that follows is answered OK.
                   UI.Answer("Yes", "OK")
                   UI.Click(f.btnDeleteLine)
                   UI.Click(f.btnSaver)
                   Assert.Equal("Venue booking confirmed,Venue consultation,Wedding date", Tasks(f))
                   ' After saving, no user line remains, so the deletion reached the database.
                   Assert.Equal("", Column("SELECT CCText FROM CountdownCalendar WHERE CCAutoUser = ''"))
               End Sub)
    End Sub
End Class
