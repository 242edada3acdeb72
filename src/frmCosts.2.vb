Partial Public Class frmCosts
    Inherits System.Windows.Forms.Form

    Private Sub frmCosts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated runs each time the form regains focus, so these labels reflect the current
        ' global values.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date set, the date line stays blank and the days left are not shown.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole program, so any path that closes this form ends the application.
    ''' </summary>
    Private Sub frmCosts_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'if close button clicked then end program
        End
    End Sub

    Private Sub frmCosts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayData()
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Me.Controls holds only direct children, so controls placed inside panels keep their own
        ' colours.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Label Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        'open main menu form
        frmMainMenu.Show()
        ' Copy this form's position and size so the main menu appears in the same place.
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Both panels start visible with costs in front, so costs are what the user sees first.
    ''' </summary>
    Private Sub frmCosts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlCosts.Visible = True
        pnlCosts.BringToFront()
        pnlReports.Visible = True
    End Sub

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
        ' Reports need at least one cost row in the grid.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Costs.  Please add a Cost first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            pnlReports.Visible = True
            pnlReports.BringToFront()
            ' Hide the costs panel so the help click, which tests the costs panel first, reaches
            ' the reports topic.
            pnlCosts.Visible = False
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        'when paid value changed then update balance outstanding column
        Dim dBalanceOutstanding As Decimal
        Dim dValue As Decimal
        Dim dPaid As Decimal
        ' A row index of -1 is the header row, which has no cells to compute from.
        If e.RowIndex = -1 Then Exit Sub
        ' A value or paid cell that is blank or not numeric counts as zero, so the balance never
        ' fails to compute.
        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(1).Value) Then dValue = CDec(DataGridView1.Rows(e.RowIndex).Cells(1).Value)
        If IsNumeric(DataGridView1.Rows(e.RowIndex).Cells(2).Value) Then dPaid = CDec(DataGridView1.Rows(e.RowIndex).Cells(2).Value)
        ' For example, a value of 500 and paid of 120 give a balance of 380. Overpayment gives a
        ' negative balance.
        dBalanceOutstanding = dValue - dPaid
        DataGridView1.Rows(e.RowIndex).Cells(3).Value = dBalanceOutstanding
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        'open the help file for the current panel displayed

        HelpProvider1.HelpNamespace = gsHelpFile
        ' Panels are tested in this order and only the first visible one picks the topic, so the
        ' costs panel wins whenever it is visible, even if another panel is also visible. If no
        ' listed panel is visible, no help opens.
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
    Private Sub DisplayData()
    End Sub
End Class
