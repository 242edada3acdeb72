' Runs the dress record screen: it fills the supplier list when opened, shows or hides each
' optional date picker with its check box, saves the Dress row, and opens attached documents, help
' topics and reports. Saving validates the inputs and turns them into values. It then replaces the
' whole Dress table with one new row inside a transaction, passes each date string to
' UpdateCountDownCalendar, and calls DisplayData to redraw the form. Update unlocks the item
' panel's inputs, and Cancel reloads through DisplayData. Other screens are reached by setting
' shared globals, showing that form over this one and hiding this form.
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmDress
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the third and fourth cells of the current grid row into the path and description
    ''' boxes. btnViewDoc_Click reads the path back from txtFilePath, so the grid must keep the path
    ''' at index 2 and the description at index 3.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Opens the path held in txtFilePath. An empty path and a path with no file behind it each get
    ''' their own warning, and nothing is started in either case.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Process.Start passes the path to the shell, so a document opens in the program
            ' registered for its type rather than inside this form.
            System.Diagnostics.Process.Start(txtFilePath.Text)
        End If
    End Sub

    ''' <summary>
    ''' Chooses a help topic from whichever panel is visible, checked in the order item,
    ''' attachments, notes, reports. The first visible panel wins, and if none is visible no help
    ''' opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The help file path is copied from gsHelpFile on every click, so a change to that global
        ' takes effect on the next click.
        HelpProvider1.HelpNamespace = gsHelpFile

        If pnlToDoItem.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    ''' <summary>
    ''' Each checked option sets the shared report name, clears the shared formula and shows a new
    ''' preview form. The three tests are separate Ifs rather than ElseIf, and with no option
    ''' checked nothing is shown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            ' The globals are set before the new frmPreview is created and shown.
            gsReportFile = "dresses.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If rad2.Checked = True Then
            gsReportFile = "supdresses.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If rad3.Checked = True Then
            gsReportFile = "cosdresses.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Handles chkOrdDat2 and drives datOrdDat2. When the box is checked, the picker is moved to 3
    ''' pixels above the box's top and shown. Unchecking only hides it and keeps its value.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOrdDat2.CheckedChanged
        If chkOrdDat2.Checked = True Then
            datOrdDat2.Top = chkOrdDat2.Top - 3
            datOrdDat2.Visible = True
        Else
            datOrdDat2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles chkFitDat with the same show-and-place pattern for datFitDat.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFitDat.CheckedChanged
        If chkFitDat.Checked = True Then
            datFitDat.Top = chkFitDat.Top - 3
            datFitDat.Visible = True
        Else
            datFitDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the box holds numeric text. Otherwise it shows an error, moves focus to
    ''' that box and returns False, so a caller can stop at the first bad box.
    ''' </summary>
    Private Function IsNumberBox(ByVal txt As TextBox) As Boolean
        If IsNumeric(txt.Text) Then Return True
        MessageBox.Show("Please enter numbers only, without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
        txt.Focus()
        Return False
    End Function

    ''' <summary>
    ''' Writes the screen as the Dress row in this order: check the supplier, turn each optional
    ''' date into text, put 0 in empty number boxes, validate and convert them, then delete and
    ''' insert in one transaction. The calendar updates and the panel reset run only after the
    ''' commit succeeds.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With no selection, SelectedValue is Nothing, which the late-bound comparison treats as
        ' equal to 0. So both a missing supplier and a SupID of 0 stop the save here.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim cmdData2 As New OleDbCommand
        Dim sSQL As String

        ' The same Jet connection is opened once below, and the delete and the insert share one
        ' transaction on it.
        Dim dbCon As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD;")
        Dim sOrd As String
        Dim sOrd2 As String
        Dim sFit As String
        Dim sFit2 As String
        Dim sAlt As String
        Dim sAltFit As String
        Dim sAlt2 As String
        Dim sAltFit2 As String
        Dim sDel As String


        ' A date whose box is unchecked becomes an empty string rather than a date. That empty
        ' string is what gets inserted and passed to UpdateCountDownCalendar. The test is on the
        ' check box, not on whether the picker is visible.
        If chkOrdDat.Checked = True Then
            ' The DateTime is turned into text in the current culture's short date format, without
            ' the time.
            sOrd = datOrdDat.Value.ToShortDateString()
        Else
            sOrd = ""
        End If

        If chkOrdDat2.Checked = True Then
            sOrd2 = datOrdDat2.Value.ToShortDateString()
        Else
            sOrd2 = ""
        End If

        If chkFitDat.Checked = True Then
            sFit = datFitDat.Value.ToShortDateString()
        Else
            sFit = ""
        End If
        If chkFitDat2.Checked = True Then
            sFit2 = datFitDat2.Value.ToShortDateString()
        Else
            sFit2 = ""
        End If

        If chkAltDat.Checked = True Then
            sAlt = datAltDat.Value.ToShortDateString()
        Else
            sAlt = ""
        End If
        If chkAltDat2.Checked = True Then
            sAlt2 = datAltDat2.Value.ToShortDateString()
        Else
            sAlt2 = ""
        End If
        If chkAltFitDat.Checked = True Then
            sAltFit = datAltFitDat.Value.ToShortDateString()
        Else
            sAltFit = ""
        End If
        If chkAltFitDat2.Checked = True Then
            sAltFit2 = datAltFitDat2.Value.ToShortDateString()
        Else
            sAltFit2 = ""
        End If
        If chkDelDat.Checked = True Then
            sDel = datDelDat.Value.ToShortDateString()
        Else
            sDel = ""
        End If

        ' A blank amount or quantity box is set to "0" on screen before validation, so an empty
        ' field is saved as zero and the user sees the 0 afterward.
        If txtBDressCos.Text = "" Then
            txtBDressCos.Text = "0"
        End If
        If txtBHairCos.Text = "" Then
            txtBHairCos.Text = "0"
        End If
        If txtBJewelCos.Text = "" Then
            txtBJewelCos.Text = "0"
        End If
        If txtBLinCos.Text = "" Then
            txtBLinCos.Text = "0"
        End If
        If txtBMDressCos.Text = "" Then
            txtBMDressCos.Text = "0"
        End If

        If txtBDressCos.Text = "" Then
            txtBDressCos.Text = "0"
        End If
        If txtBHairCos.Text = "" Then
            txtBHairCos.Text = "0"
        End If
        If txtBJewelCos.Text = "" Then
            txtBJewelCos.Text = "0"
        End If
        If txtBLinCos.Text = "" Then
            txtBLinCos.Text = "0"
        End If
        If txtBMDressCos.Text = "" Then
            txtBMDressCos.Text = "0"
        End If
        ' The quantity boxes and the remaining costs get the same default. Together with the boxes
        ' above, each of the fifteen boxes converted to Decimal below holds at least "0" by this
        ' point.
        If txtBMDressNum.Text = "" Then
            txtBMDressNum.Text = "0"
        End If
        If txtBMHairCos.Text = "" Then
            txtBMHairCos.Text = "0"
        End If
        If txtBMHairNum.Text = "" Then
            txtBMHairNum.Text = "0"
        End If
        If txtBMJewelCos.Text = "" Then
            txtBMJewelCos.Text = "0"
        End If
        If txtBMJewelNum.Text = "" Then
            txtBMJewelNum.Text = "0"
        End If
        If txtBMShoeCos.Text = "" Then
            txtBMShoeCos.Text = "0"
        End If
        If txtBMShoeNum.Text = "" Then
            txtBMShoeNum.Text = "0"
        End If
        If txtBShoeCos.Text = "" Then
            txtBShoeCos.Text = "0"
        End If
        If txtBTiaCos.Text = "" Then
            txtBTiaCos.Text = "0"
        End If
        If txtBVeilCos.Text = "" Then
            txtBVeilCos.Text = "0"
        End If


        ' These five costs each get a message and focus on bad input. Each failure stops the save
        ' before anything is written.
        If IsNumeric(txtBDressCos.Text) = False Then
            MessageBox.Show("Please enter the costs without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBDressCos.Focus()
            Exit Sub
        End If
        If IsNumeric(txtBHairCos.Text) = False Then
            MessageBox.Show("Please enter the costs without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBHairCos.Focus()
            Exit Sub
        End If
        If IsNumeric(txtBJewelCos.Text) = False Then
            MessageBox.Show("Please enter the costs without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBJewelCos.Focus()
            Exit Sub
        End If
        If IsNumeric(txtBLinCos.Text) = False Then
            MessageBox.Show("Please enter the costs without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBLinCos.Focus()
            Exit Sub
        End If
        If IsNumeric(txtBMDressCos.Text) = False Then
            MessageBox.Show("Please enter the costs without the currency symbol", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBMDressCos.Focus()
            Exit Sub
        End If
        ' AndAlso stops at the first box IsNumberBox rejects, so only one message appears and
        ' focus lands on that box. For example, if txtBMHairNum holds "abc", the first two calls
        ' pass, the third shows the error and focuses txtBMHairNum, and the later boxes are not
        ' checked.
        If Not (IsNumberBox(txtBMDressNum) AndAlso IsNumberBox(txtBMHairCos) AndAlso IsNumberBox(txtBMHairNum) AndAlso IsNumberBox(txtBMJewelCos) AndAlso IsNumberBox(txtBMJewelNum) AndAlso IsNumberBox(txtBMShoeCos) AndAlso IsNumberBox(txtBMShoeNum) AndAlso IsNumberBox(txtBShoeCos) AndAlso IsNumberBox(txtBTiaCos) AndAlso IsNumberBox(txtBVeilCos)) Then Exit Sub
        ' These implicit String-to-Decimal conversions use the current culture. Non-numeric text
        ' in the other fields is caught by the check just above.
        Dim dBDressCos As Decimal = txtBDressCos.Text
        Dim dBHairCos As Decimal = txtBHairCos.Text
        Dim dBJewelCos As Decimal = txtBJewelCos.Text
        Dim dBLinCos As Decimal = txtBLinCos.Text
        Dim dBMDressCos As Decimal = txtBMDressCos.Text
        Dim dBMDressNum As Decimal = txtBMDressNum.Text
        Dim dBMHairCos As Decimal = txtBMHairCos.Text
        Dim dBMHairNum As Decimal = txtBMHairNum.Text
        Dim dBMJewelCos As Decimal = txtBMJewelCos.Text
        Dim dBMJewelNum As Decimal = txtBMJewelNum.Text
        Dim dBMShoeCos As Decimal = txtBMShoeCos.Text
        Dim dBMShoeNum As Decimal = txtBMShoeNum.Text
        Dim dBShoeCos As Decimal = txtBShoeCos.Text
        Dim dBTiaCos As Decimal = txtBTiaCos.Text
        Dim dBVeilCos As Decimal = txtBVeilCos.Text

        ' DELETE with no WHERE clause removes every Dress row, so after the commit the table holds
        ' just the row inserted below.
        sSQL = "DELETE * FROM Dress"
        ' The connection is opened before Try, so if Open throws, the Finally block is not entered
        ' and Close is not called.
        dbCon.Open()
        Try
        ' If the delete or the insert throws, Commit is never reached. Finally still closes the
        ' connection, and the exception leaves this Sub before the success message, the calendar
        ' updates and the panel reset.
        Dim tx As OleDbTransaction = dbCon.BeginTransaction()
        cmdData2 = New OleDbCommand(sSQL, dbCon)
        cmdData2.Transaction = tx
        cmdData2.ExecuteNonQuery()

        ' OleDb binds the ? markers by position, not by name. The forty columns listed here and
        ' the forty AddWithValue calls below must stay in the same order, or values land in the
        ' wrong columns.
        sSQL = "INSERT INTO Dress (SupID, BDressCos,BDressDes,BVeilCos,BVeilDes,BTiaCos,BTiaDes,BShoeCos,BShoeDes,BJewelCos,BJewelDes,BLinCos,BLinDes,BHairCos,BHairDes,BMDressCos,BMDressNum,BMDressDes,BMShoeCos,BMShoeNum,BMShoeDes,BMJewelCos,BMJewelNum,BMJewelDes,BMHairCos,BMHairNum,BMHairDes,OrdDat,OrdDat2,FitDat,FitDat2,AltDat,AltFitDat,AltDat2,AltFitDat2,DelDat,DelCol,DelWho,DelInfo,DressNotes) "
        sSQL = sSQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cmdData2 = New OleDbCommand(sSQL, dbCon)
        cmdData2.Transaction = tx
        ' The supplier is bound as the combo's SelectedValue object, which the check at the top
        ' has already required to be non-zero.
        cmdData2.Parameters.AddWithValue("?", cboSupplier.SelectedValue)
        ' Costs and quantities are bound as the Decimal values converted above, so each
        ' parameter's type comes from Decimal rather than from the text in the box.
        cmdData2.Parameters.AddWithValue("?", dBDressCos)
        cmdData2.Parameters.AddWithValue("?", txtBDressDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBVeilCos)
        cmdData2.Parameters.AddWithValue("?", txtBVeilDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBTiaCos)
        cmdData2.Parameters.AddWithValue("?", txtBTiaDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBShoeCos)
        cmdData2.Parameters.AddWithValue("?", txtBShoeDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBJewelCos)
        cmdData2.Parameters.AddWithValue("?", txtBJewelDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBLinCos)
        cmdData2.Parameters.AddWithValue("?", txtBLinDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBHairCos)
        cmdData2.Parameters.AddWithValue("?", txtBHairDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBMDressCos)
        cmdData2.Parameters.AddWithValue("?", dBMDressNum)
        cmdData2.Parameters.AddWithValue("?", txtBMDressDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBMShoeCos)
        cmdData2.Parameters.AddWithValue("?", dBMShoeNum)
        cmdData2.Parameters.AddWithValue("?", txtBMShoeDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBMJewelCos)
        cmdData2.Parameters.AddWithValue("?", dBMJewelNum)
        cmdData2.Parameters.AddWithValue("?", txtBMJewelDes.Text)
        cmdData2.Parameters.AddWithValue("?", dBMHairCos)
        cmdData2.Parameters.AddWithValue("?", dBMHairNum)
        cmdData2.Parameters.AddWithValue("?", txtBMHairDes.Text)
        ' The nine dates are bound as strings, each either empty or in the short date format, not
        ' as DateTime values.
        cmdData2.Parameters.AddWithValue("?", sOrd)
        cmdData2.Parameters.AddWithValue("?", sOrd2)
        cmdData2.Parameters.AddWithValue("?", sFit)
        cmdData2.Parameters.AddWithValue("?", sFit2)
        cmdData2.Parameters.AddWithValue("?", sAlt)
        cmdData2.Parameters.AddWithValue("?", sAltFit)
        cmdData2.Parameters.AddWithValue("?", sAlt2)
        cmdData2.Parameters.AddWithValue("?", sAltFit2)
        cmdData2.Parameters.AddWithValue("?", sDel)
        ' The delivery colour is taken from the combo's Text, so typed text is saved as well as a
        ' chosen item.
        cmdData2.Parameters.AddWithValue("?", cboDelCol.Text)
        cmdData2.Parameters.AddWithValue("?", txtDelWho.Text)
        cmdData2.Parameters.AddWithValue("?", txtDelInfo.Text)
        cmdData2.Parameters.AddWithValue("?", txtNotes.Text)
        cmdData2.ExecuteNonQuery()
        ' Commit makes the delete and the insert take effect together; neither is kept until this
        ' call.
        tx.Commit()
        Finally
        dbCon.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date string is passed with a key naming its table and column, and the other
        ' arguments are the same for all nine calls. A date that was unchecked is passed as an
        ' empty string.
        Call UpdateCountDownCalendar(sOrd, "AUTO", "Dress.OrdDat", "", 0)
        Call UpdateCountDownCalendar(sOrd2, "AUTO", "Dress.OrdDat2", "", 0)
        Call UpdateCountDownCalendar(sFit, "AUTO", "Dress.FitDat", "", 0)
        Call UpdateCountDownCalendar(sFit2, "AUTO", "Dress.FitDat2", "", 0)
        Call UpdateCountDownCalendar(sAlt, "AUTO", "Dress.AltDat", "", 0)
        Call UpdateCountDownCalendar(sAltFit, "AUTO", "Dress.AltFitDat", "", 0)
        Call UpdateCountDownCalendar(sAlt2, "AUTO", "Dress.AltDat2", "", 0)
        Call UpdateCountDownCalendar(sAltFit2, "AUTO", "Dress.AltFitDat2", "", 0)
        Call UpdateCountDownCalendar(sDel, "AUTO", "Dress.DelDat", "", 0)
        ' Clears mMode, brings the item panel forward and hides the reports panel. DisplayData
        ' then redraws the screen.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        DisplayData()
    End Sub

    ''' <summary>
    ''' Handles chkOrdDat for datOrdDat: when checked, the picker is moved 3 pixels above the box
    ''' and shown, and unchecking hides it.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOrdDat.CheckedChanged
        If chkOrdDat.Checked = True Then
            datOrdDat.Top = chkOrdDat.Top - 3
            datOrdDat.Visible = True
        Else
            datOrdDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the delivery date.
    ''' </summary>
    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Top = chkDelDat.Top - 3
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the second fitting date.
    ''' </summary>
    Private Sub chkFitDat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFitDat2.CheckedChanged
        If chkFitDat2.Checked = True Then
            datFitDat2.Top = chkFitDat2.Top - 3
            datFitDat2.Visible = True
        Else
            datFitDat2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the first alteration date.
    ''' </summary>
    Private Sub chkAltDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltDat.CheckedChanged
        If chkAltDat.Checked = True Then
            datAltDat.Top = chkAltDat.Top - 3
            datAltDat.Visible = True
        Else
            datAltDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the first alteration fitting date.
    ''' </summary>
    Private Sub chkAltFitDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltFitDat.CheckedChanged
        If chkAltFitDat.Checked = True Then
            datAltFitDat.Top = chkAltFitDat.Top - 3
            datAltFitDat.Visible = True
        Else
            datAltFitDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the second alteration date.
    ''' </summary>
    Private Sub chkAltDat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltDat2.CheckedChanged
        If chkAltDat2.Checked = True Then
            datAltDat2.Top = chkAltDat2.Top - 3
            datAltDat2.Visible = True
        Else
            datAltDat2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the second alteration fitting date.
    ''' </summary>
    Private Sub chkAltFitDat2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltFitDat2.CheckedChanged
        If chkAltFitDat2.Checked = True Then
            datAltFitDat2.Top = chkAltFitDat2.Top - 3
            datAltFitDat2.Visible = True
        Else
            datAltFitDat2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the current supplier through glSupID and records this form in gFrmReturnTo with
    ''' gbReturnToMenu off. It then shows frmSuppliers at this form's position and size and hides
    ''' this form.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        glSupID = cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Passes mlCatID through glCatID and records this form as the one to return to. It then shows
    ''' frmCosts over the same area and hides this form.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        glCatID = mlCatID
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Reloads the supplier list from the database each time the list opens, so rows added since
    ''' the last opening appear, sorted by name.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim sCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD;"
        Dim sSQL As String = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' The adapter is given only a connection string, so Fill opens and closes its own
        ' connection.
        Dim adp As New OleDbDataAdapter(sSQL, sCon)
        Dim tbl As New DataTable

        adp.Fill(tbl)

        ' The current SupID is read before DataSource is replaced and restored afterward. With no
        ' earlier selection, the combo is left with nothing selected instead of the first
        ' supplier.
        Dim oSupID As Object = cboSupplier.SelectedValue
        cboSupplier.DataSource = tbl
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    ''' <summary>
    ''' Enables every text box, combo box, check box and date picker that sits directly in
    ''' pnlToDoItem and disables the buttons there. Controls inside nested containers are not
    ''' reached, because only the panel's own Controls collection is walked.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        For Each ctl As Control In pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is Button Then
                ctl.Enabled = False
            End If
        Next

        ' Save and Cancel are shown and enabled after the loop, so they stay usable even if the
        ' loop disabled them as buttons on the panel. Update and Delete are hidden.
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards the edits by letting DisplayData redraw the screen; nothing is written to the
    ''' database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub
End Class
