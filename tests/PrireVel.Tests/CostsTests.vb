Imports Mono.Data.Sqlite
Imports PrireVel.My

Public Class CostsTests
    ''' <summary>Writes to the test's data file (to arrange what the screens will read).</summary>
    Private Shared Sub Execute(ByVal sql As String)
        ' Each call opens and disposes its own connection, so the statement is finished and the
        ' connection closed before the screens read the file. The Using blocks also dispose the
        ' command and the connection if ExecuteNonQuery throws.
        Using cnn As New SqliteConnection("Data Source=" & gsDBFile.Replace("\", "/") & ";Version=3")
            cnn.Open()
            Using cmd = cnn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddEditAdditionalPaymentAndDeleteFromTheMainMenu()
        UI.Run(Sub()
                   Dim menu = UI.Start()
                   ' The supplier is given category 14 directly in the data. The cost saved below
                   ' is expected to carry that 14, because it is added from the main menu and not
                   ' from a category screen.
                   Execute("INSERT INTO Suppliers (SupNam, CatID) VALUES ('Sugar Bakes', 14)")
                   UI.Click(menu.lblCosts)
                   Dim f = MyProject.Forms.frmCosts

                   UI.Click(f.btnAdd)
                   UI.Answer("OK")
                   ' This first save has no supplier chosen, so it is expected to be refused with
                   ' a message and to write nothing.
                   UI.Click(f.btnSaveCosts)
                   Assert.Equal("A supplier must be specified.", UI.Messages.Last())
                   f.cboSupplier.SelectedIndex = 0
                   f.txtTotCost.Text = "500"
                   f.txtDepositVal.Text = "100"
                   f.chkDepPayBG.Checked = True
                   f.chkDepositPaid.Checked = True
                   ' Ticking the deposit as paid is expected to make the paid date visible, so the
                   ' date can be set next.
                   Assert.True(f.datPaid.Visible)
                   f.datPaid.Value = New Date(2030, 5, 1)
                   UI.Answer("OK")
                   UI.Click(f.btnSaveCosts)
                   ' From the main menu the cost takes its supplier's category.
                   Dim row = UI.Query("SELECT * FROM Costs").Rows(0)
                   ' Values are compared as text. The paid date of 1 May 2030 reads back day
                   ' first, as 01/05/2030. Ticked boxes read Y and unticked ones N, and unset due
                   ' dates and balances read empty or 0.
                   Assert.Equal({"14", "500", "100", "Y", "", "01/05/2030", "0", "N", "", "0", "N"},
                                {"CatID", "TotCos", "DepVal", "DepPayBG", "DepDue", "DepPaid", "RemBal", "BalPayBG", "BalFullPaid", "AddPay1", "AddPay1BG"}.Select(Function(c) row(c).ToString()))
                   Assert.True(f.pnlCosts.Visible)
                   ' The grid columns are supplier, total, deposit and what is left. The 400 is
                   ' the 500 total less the 100 deposit that was paid.
                   Assert.Equal({"Sugar Bakes", "500", "100", "400"}, Enumerable.Range(0, 4).Select(Function(i) f.DataGridView1.Rows(0).Cells(i).Value.ToString()))
                   Assert.Equal("Total Costs: 500.00", f.lblTotalCosts.Text)

                   UI.Click(f.btnEdi)
                   Assert.True(f.chkDepositPaid.Checked AndAlso f.chkDepPayBG.Checked AndAlso Not f.chkRemainingDue.Checked)
                   f.txtTotCost.Text = "600"
                   f.chkDepositPaid.Checked = False
                   UI.Answer("OK")
                   UI.Click(f.btnSaveCosts)
                   row = UI.Query("SELECT * FROM Costs").Rows(0)
                   ' Editing must update the same row rather than add a second one.
                   Assert.Equal(1, UI.Query("SELECT * FROM Costs").Rows.Count)
                   Assert.Equal({"600", ""}, {row("TotCos").ToString(), row("DepPaid").ToString()})

                   UI.Click(f.btnAddPay)
                   Assert.Equal("Sugar Bakes", f.lblSupNam.Text)
                   f.txtValue2.Text = "50"
                   f.chkDue2.Checked = True
                   f.datDue2.Value = New Date(2030, 6, 2)
                   f.chkPaid2.Checked = True
                   f.chkAddPay2BG.Checked = True
                   UI.Answer("OK")
                   UI.Click(f.btnSaveAdd)
                   row = UI.Query("SELECT * FROM Costs").Rows(0)
                   ' The entries on the second payment line go only into the AddPay2 columns. The
                   ' first slot stays at 0 with an empty due date.
                   Assert.Equal({"50", "02/06/2030", "Y", "0", ""}, {"AddPay2", "AddPay2Due", "AddPay2BG", "AddPay1", "AddPay1Due"}.Select(Function(c) row(c).ToString()))
                   ' The 550 is the 600 total less the 50 that was paid. The 100 deposit no longer
                   ' counts, because the edit unticked it as paid.
                   Assert.Equal("550", f.DataGridView1.Rows(0).Cells(3).Value.ToString())

                   UI.Answer("No")
                   UI.Click(f.btnDel)
                   ' Answering No to the delete question keeps the row.
                   Assert.Equal(1, UI.Query("SELECT * FROM Costs").Rows.Count)
                   UI.Answer("Yes")
                   UI.Click(f.btnDel)
                   Assert.Equal(0, UI.Query("SELECT * FROM Costs").Rows.Count)
                   Assert.Equal(0, f.DataGridView1.RowCount)

                   UI.Click(f.btnBack4)
                   Assert.True(menu.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub FromACakeScreenTheCostIsTheCakesAndTheBudgetPlannerShowsIt()
        UI.Run(Sub()
                   Dim menu = UI.Start()
                   Execute("INSERT INTO Suppliers (SupNam, CatID) VALUES ('Sugar Bakes', 14)")
                   ' A category 1 cost with a total of 99 is seeded. It shows that the cake path
                   ' lists and totals only its own category.
                   Execute("INSERT INTO Costs (SupID, CatID, TotCos) VALUES (1, 1, 99)")
                   UI.Click(menu.lblToDo)
                   UI.Click(MyProject.Forms.frmToDoList.lblCake)
                   Dim cake = MyProject.Forms.frmCake
                   UI.Click(cake.btnCosts)
                   Dim f = MyProject.Forms.frmCosts
                   ' The seeded category 1 cost is not listed from the cake screen, so the grid
                   ' starts empty.
                   Assert.Equal(0, f.DataGridView1.RowCount)
                   UI.Click(f.btnAdd)
                   f.cboSupplier.SelectedIndex = 0
                   f.txtTotCost.Text = "750"
                   UI.Answer("OK")
                   UI.Click(f.btnSaveCosts)
                   Assert.Equal(1, f.DataGridView1.RowCount)
                   UI.Click(f.btnReports)
                   f.radDeposits.Checked = True
                   UI.Click(f.btnPrint)
                   ' The deposits option picks costdep.rpt, and its record selection is limited to
                   ' category 14.
                   Assert.Equal({"costdep.rpt", "{Costs.CatID} = 14"}, {gsReportFile, gsFormula})

                   UI.Click(f.btnBack)
                   UI.Click(f.btnBack4)
                   Assert.True(cake.Visible)
                   UI.Click(cake.btnMainMenu)
                   UI.Click(MyProject.Forms.frmToDoList.btnMainMenu3)
                   UI.Click(menu.lblBudPlan)
                   ' Single throws unless exactly one planner row has 14 in column 6. That row's
                   ' column 2 must be exactly the new 750, with the 99 from category 1 left out.
                   Dim cakeRow = MyProject.Forms.frmBudgetPlanner.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells(6).Value) = 14)
                   Assert.Equal(750D, CDec(cakeRow.Cells(2).Value))
               End Sub)
    End Sub
End Class
