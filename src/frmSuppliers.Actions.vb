' Event handlers for the suppliers screen, all working on the row selected in DataGridView1, whose
' cell 11 holds the SupID key. Deletion first queries each table that can refer to a supplier and
' stops at the first one that still holds that SupID. Only after every check passes does it ask
' for confirmation and run the DELETE on its own connection. The other handlers do these jobs:
' save the notes and open a report preview through shared global report settings, switch the
' visible panel (export, attachments, list), hand mail, web and search links to the shell, copy an
' address block to the clipboard, and return to the main menu. Every database call builds the same
' Jet 4.0 connection string from gsDBFile.
Imports System
Imports System.Data
Imports System.Data.OleDb
Partial Public Class frmSuppliers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected supplier, but only when no dependent table still refers to its SupID.
    ''' Otherwise it names the first blocking area and leaves the data untouched.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' RowCount below 1 means an empty grid, so there is no current row to read cell 11 from.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim sdbSQL As String
        Dim sIDSQL As String
        Dim myDA As OleDbDataAdapter
        Dim myDT As DataTable
        Dim lSupID As Long
        ' A SupID of 0 in cell 11 counts as no real supplier selected, and the handler stops
        ' before any query runs.
        If DataGridView1.CurrentRow.Cells(11).Value <> 0 Then
            lSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        Else
            MessageBox.Show("Please select the Supplier you wish to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        lSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        ' The adapters below receive this connection string rather than an open connection, so
        ' each Fill opens and closes its own connection around the SELECT.
        sdbSQL = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' The dependency checks run in a fixed order and each exits on its first hit. For example,
        ' a supplier referenced by both Cake and Venue only ever gets the Cake message, because
        ' Cake is checked earlier.
        sIDSQL = "SELECT SupID FROM Accom WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        ' Any returned row, even one, means the supplier is still referenced here. The handler
        ' then exits, so the confirmation and the DELETE are never reached.
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Night Accommodation", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Breakfast WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Breakfast", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Cake WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Cake", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Cater WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Catering", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' This check binds SupID as a parameter instead of concatenating it. OleDb matches "?"
        ' placeholders by position, so the "@SupID" name is only a label and the order of
        ' AddWithValue calls is what counts.
        sIDSQL = "SELECT SupID FROM Ceremony WHERE SupID = ?"
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDA.SelectCommand.Parameters.AddWithValue("@SupID", lSupID)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Ceremony", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Costs WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            ' Unlike the other checks, this message gives no area name: any row in Costs blocks
            ' deletion.
            MessageBox.Show("Supplier cannot be deleted.  There are costs", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Dinner WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Rehersal Dinner", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Dress WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Dress", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Flowers WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Flowers", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM GiftList WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Gift List", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM GiftParty WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Gifts for the Wedding Party", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Hair WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Hairdresser", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Hen WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Hen Night", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Honeymoon WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Honeymoon", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Insurance WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Insurance", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM License WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Marriage License", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Makeup WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Makeup", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Malewear WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Male Formal Wear", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Music WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Music", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Photo WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Photographer", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Reception WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Reception", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Rings WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Wedding Rings", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Stag WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Stag Night", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Stationery WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Stationery", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Transport WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Transport", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Venue WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Venue", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        sIDSQL = "SELECT SupID FROM Video WHERE SupID = " & lSupID
        myDA = New OleDbDataAdapter(sIDSQL, sdbSQL)
        myDT = New DataTable
        myDA.Fill(myDT)
        If myDT.Rows.Count <> 0 Then
            MessageBox.Show("Supplier cannot be deleted.  It is in use for Videographer", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The confirmation comes only after all dependency checks pass, so the user is never asked
        ' about a supplier that cannot be removed. Choosing No leaves the database unchanged.
        If MessageBox.Show("Are you sure you wish to delete the Supplier?", _
                 "PrireVel Wedding Planner", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Declared As Object, so Open, Close and its use as the command's connection are resolved
        ' late at run time rather than checked against OleDbConnection.
        Dim myConnection As Object
        Dim mySQLCmd As String
        Dim EmptyCmd As OleDbCommand

        EmptyCmd = New OleDbCommand

        myConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Jet accepts the "DELETE * FROM" form. The WHERE on SupID limits it to the selected
        ' supplier's row.
        mySQLCmd = "DELETE * FROM Suppliers WHERE SupID = " & lSupID

        myConnection.Open()

        ' The command is rebuilt here with the SQL and the opened connection; the empty command
        ' created above is discarded.
        EmptyCmd = New OleDbCommand(mySQLCmd, myConnection)
        EmptyCmd.ExecuteNonQuery()

        myConnection.Close()
        ' DisplayData runs only after the delete has executed and the connection is closed.
        DisplayData()

    End Sub

    ''' <summary>
    ''' Saves the notes text for the selected supplier, confirms the save, then opens a preview form
    ''' for the notes report filtered to that SupID.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        Dim rptprev As frmPreview
        Dim lSupID As Long

        Dim EmptyCmd As OleDbCommand
        Dim mySQLCmd As String
        Dim myConnection As Object
        EmptyCmd = New OleDbCommand
        myConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' SupID comes from cell 11 of the current row and is concatenated into the WHERE clause.
        ' The notes text goes in through the single "?" parameter, so quotes or line breaks in the
        ' notes need no escaping.
        mySQLCmd = "Update Suppliers SET SupNotes = ? WHERE SupID = " & Convert.ToInt64(Me.DataGridView1.CurrentRow.Cells(11).Value)
        myConnection.Open()
        EmptyCmd = New OleDbCommand(mySQLCmd, myConnection)
        ' This is the only positional parameter, so it fills the one "?" in the UPDATE.
        EmptyCmd.Parameters.AddWithValue("@SupNotes", Me.txtNotes.Text)
        EmptyCmd.ExecuteNonQuery()
        myConnection.Close()
        ' The notes are written and the connection closed before the preview form is created
        ' below.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        lSupID = Convert.ToInt64(Me.DataGridView1.CurrentRow.Cells(11).Value)

        ' gsReportFile and gsFormula are shared globals. They must be set before frmPreview is
        ' constructed and shown, and each new preview overwrites what an earlier one set.
        gsReportFile = "supnotes.rpt"
        ' Builds a record filter in report-formula syntax. For example, SupID 42 gives
        ' "{Suppliers.SupID} = 42".
        gsFormula = "{Suppliers.SupID} = " & lSupID
        rptprev = New frmPreview
        rptprev.Show()

    End Sub

    ''' <summary>
    ''' Switches to the export panel when at least one supplier exists. All other supplier panels
    ''' are hidden so only pnlExport shows.
    ''' </summary>
    Private Sub btnExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExp.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        pnlExport.Visible = True
        ' BringToFront puts the panel on top in z-order, and the explicit Visible = False lines
        ' stop any other panel from showing through.
        pnlExport.BringToFront()
        pnlSuppliers.Visible = False
        pnlSupMnt.Visible = False
        pnlAttach.Visible = False
        pnlSupplierNotes.Visible = False
        pnlSupplierReports.Visible = False

    End Sub

    ''' <summary>
    ''' Opens the attachments panel for the selected supplier. It loads that supplier's SupFiles
    ''' rows into grdDocs and clears the entry fields for a new attachment.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Suppliers.  Please add a Supplier first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim lSupID As Long
        Dim DocSQL As String
        Dim MyDocDA As OleDbDataAdapter
        Dim myDocDT As DataTable
        Dim sdbSQL As String

        ' As in deletion, a SupID of 0 is treated as no selection and the panel is not opened.
        If DataGridView1.CurrentRow.Cells(11).Value <> 0 Then
            lSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        Else
            MessageBox.Show("Please select the Supplier first", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        lSupID = Convert.ToInt64(DataGridView1.CurrentRow.Cells(11).Value)
        ' Cell 0 of the selected row is shown on the attachments panel as the heading label.
        lblSupNam2.Text = DataGridView1.CurrentRow.Cells(0).Value

        ' Clearing the columns before rebinding drops the columns generated for an earlier
        ' supplier, so the column indexes used below refer to the freshly bound table.
        grdDocs.Columns.Clear()

        sdbSQL = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        DocSQL = "Select * from SupFiles WHERE SupID = " & lSupID
        MyDocDA = New OleDbDataAdapter(DocSQL, sdbSQL)
        myDocDT = New DataTable
        MyDocDA.Fill(myDocDT)
        If myDocDT.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = myDocDT
            ' Column 0 is hidden, and columns 1 and 2 get readable headers. This relies on
            ' SupFiles returning its columns in that order from SELECT *.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).HeaderText = "File name"
            grdDocs.Columns(2).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' With no attached files the grid is hidden rather than shown empty. Its old
            ' DataSource stays assigned but is not visible.
            grdDocs.Visible = False
        End If
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlSuppliers.Visible = False
        pnlSupMnt.Visible = False
        pnlExport.Visible = False
        pnlSupplierNotes.Visible = False
        pnlSupplierReports.Visible = False
        ' Both entry boxes start empty each time the panel opens, so text typed for a previous
        ' supplier is not reused.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Cell 6 is prefixed with "mailto:" and passed to the shell, which opens the default mail
    ''' handler with that address. An empty cell does nothing.
    ''' </summary>
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        If DataGridView1.CurrentRow.Cells(6).Value <> "" Then
            System.Diagnostics.Process.Start("mailto:" & DataGridView1.CurrentRow.Cells(6).Value)
        End If
    End Sub

    ''' <summary>
    ''' Cell 7 is passed to the shell as it stands, so the registered handler for that string opens
    ''' it. An empty cell does nothing.
    ''' </summary>
    Private Sub btnWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebsite.Click
        If DataGridView1.CurrentRow.Cells(7).Value <> "" Then
            System.Diagnostics.Process.Start(DataGridView1.CurrentRow.Cells(7).Value)
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line block from cells 8, 0, 2 and 3 in that order, skips empty cells, and
    ''' puts the result on the clipboard as text.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim sAddress As String = ""
        ' sAddress is still empty at this point, so this first block always takes the Else branch.
        ' The "append with a new line" pattern only comes into play from cell 0 onward.
        If DataGridView1.CurrentRow.Cells(8).Value <> "" Then
            If sAddress <> "" Then
                sAddress = sAddress & vbNewLine & DataGridView1.CurrentRow.Cells(8).Value
            Else
                sAddress = DataGridView1.CurrentRow.Cells(8).Value
            End If
        End If
        If DataGridView1.CurrentRow.Cells(0).Value <> "" Then
            If sAddress <> "" Then
                sAddress = sAddress & vbNewLine & DataGridView1.CurrentRow.Cells(0).Value
            Else
                sAddress = DataGridView1.CurrentRow.Cells(0).Value
            End If
        End If
        ' Each non-empty cell is joined to what came before with vbNewLine. For example, cell 8
        ' "A", an empty cell 0, cell 2 "B" and cell 3 "C" produce "A", "B", "C" on three lines.
        If DataGridView1.CurrentRow.Cells(2).Value <> "" Then
            If sAddress <> "" Then
                sAddress = sAddress & vbNewLine & DataGridView1.CurrentRow.Cells(2).Value
            Else
                sAddress = DataGridView1.CurrentRow.Cells(2).Value
            End If
        End If
        If DataGridView1.CurrentRow.Cells(3).Value <> "" Then
            If sAddress <> "" Then
                sAddress = sAddress & vbNewLine & DataGridView1.CurrentRow.Cells(3).Value
            Else
                sAddress = DataGridView1.CurrentRow.Cells(3).Value
            End If
        End If
        ' SetText replaces whatever was on the clipboard with the assembled block.
        My.Computer.Clipboard.SetText(sAddress)
    End Sub

    ''' <summary>
    ''' Runs a Google web search for the text in cell 3 by opening the built URL through the shell.
    ''' An empty cell does nothing.
    ''' </summary>
    Private Sub btnGoogleMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoogleMap.Click
        If DataGridView1.CurrentRow.Cells(3).Value <> "" Then
            ' EscapeDataString percent-encodes the cell text so spaces, "&" and "=" cannot break
            ' the query string. For example, "12 High St" becomes "12%20High%20St".
            System.Diagnostics.Process.Start("http://www.google.com/search?num=100&hl=en&safe=off&q=" & Uri.EscapeDataString(DataGridView1.CurrentRow.Cells(3).Value) & "&btnG=Search&meta=")
        End If

    End Sub

    ''' <summary>
    ''' Returns to the main menu form. It places that form at this form's position and size so the
    ''' switch does not move the window, then disposes this form.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        ' Dispose closes and releases this form after the main menu is shown, so control stays
        ' with the main menu.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Returns from a sub-panel to the supplier list. It resets mMode to an empty string, hides the
    ''' notes, reports, maintenance and attachment panels, and reloads the data through DisplayData.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlSuppliers.Visible = True
        pnlSuppliers.BringToFront()
        pnlSupMnt.Visible = False
        pnlSupplierNotes.Visible = False
        pnlSupplierReports.Visible = False
        pnlAttach.Visible = False
        DisplayData()
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked; whatever FileName holds after it closes is copied into
    ''' txtFilePath for the attachments panel.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub
End Class
