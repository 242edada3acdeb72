' Event handlers for a stationery form that switch among four panels (to-do item, notes,
' attachments, reports) and read and write an Access database through the Jet OLE DB provider.
' Only one panel is meant to show at a time, so each panel button makes its own panel visible,
' brings it to the front and hides the others. Each database handler builds its own connection
' string, opens a connection, runs parameterised commands and closes it, so no connection is
' shared between handlers. Handlers share state through the form's controls (the file path and
' description boxes, the grid), the category id mlCatID, mMode, and globals such as gsReportFile
' and gsFormula, which are set before a preview form is created. Leaving for another form places
' that form over this one's bounds, then either disposes this form or hides it and records it in
' gFrmReturnTo.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmStationery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the to-do list first, then gives it this form's position and size so it appears in the
    ''' same window area. This form is then disposed rather than hidden, unlike btnSuppliers and
    ''' btnCosts, which only hide it.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.Click
        'show reports panel
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Resets mMode to an empty string, then returns from the reports panel to the to-do item
    ''' panel.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        'go back to main screen for whole completing tasks window
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Same return to the to-do list as btnMainMenu_Click_1, reached from another panel's main-menu
    ''' button.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Saves the notes box on its own. It relies on Stationery holding at most one row, which
    ''' btnSave keeps, so the UPDATE without a WHERE clause rewrites that row's notes. When the
    ''' UPDATE affects 0 rows the table is empty, and the same command is reused as an INSERT.
    ''' Example: an empty table makes the UPDATE return 0, and the INSERT then creates a row where
    ''' only StationeryNotes is set.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim myCmd As New OleDbCommand
        Dim myConn, myCmd2
        Dim strConnection As String
        Dim strSQL As String

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TalleTroDecs.gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        myConn = New OleDbConnection(strConnection)

        'sql statement
        strSQL = "UPDATE Stationery SET StationeryNotes = ?"

        myCmd2 = New OleDbCommand(strSQL, myConn)

        myConn.Open()
        myCmd = New OleDbCommand(strSQL, myConn)
        ' OLE DB binds parameters by position to the ? markers, so the "@StationeryNotes" name is
        ' only a label.
        myCmd.Parameters.AddWithValue("@StationeryNotes", CStr(txtNotes.Text))
        If myCmd.ExecuteNonQuery() = 0 Then
            ' Changing CommandText keeps the Parameters collection, so the notes value added above
            ' also fills the INSERT's single ? marker.
            myCmd.CommandText = "INSERT INTO Stationery (StationeryNotes) VALUES (?)"
            myCmd.ExecuteNonQuery()
        End If

        myConn.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        'show notes panel
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' PerformClick runs the save handler synchronously, so the notes row is written, and its
        ' success box is shown, before the report name is set below.
        Call btnSaveNotes.PerformClick() 'Calling the save notes  event so that anything typed in gets saved to the database and appears on the report

        ' Both globals are assigned before the preview form is constructed, so the preview gets
        ' this report name and an empty formula rather than values left over from an earlier
        ' print.
        gsReportFile = "notstationery.rpt"
        gsFormula = ""
        Dim frmPrint As New frmPreview
        frmPrint.Show()
    End Sub

    ''' <summary>
    ''' Lists the attachments stored for the current category, then opens the attach panel. It
    ''' empties the path and description boxes so that a selection left from an earlier visit is not
    ''' reused by Save or Delete.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        'Note: Attaching files is not saved to database - only file path - therefore no data comes from database

        'display all docs
        Dim sSQLdocs, sConnectionDocs As String
        Dim dDataAdapterDocs As OleDbDataAdapter
        'sql statement
        sSQLdocs = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        sConnectionDocs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The adapter is given a connection string rather than a connection, so Fill opens and
        ' closes a connection of its own.
        dDataAdapterDocs = New OleDbDataAdapter(sSQLdocs, sConnectionDocs)
        Dim dDataSetDocs As New DataTable
        dDataAdapterDocs.Fill(dDataSetDocs)
        ' With no rows the grid is hidden instead of being bound to an empty table.
        If dDataSetDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dDataSetDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If

        'show attach panel
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Same return to the to-do list as the other main-menu buttons, reached from the attach panel.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns from the attach panel and also hides pnlAttach, then clears mMode like btnBack3.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        'go back to main screen for whole completing tasks window
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The dialog result is not checked. On Cancel, FileName keeps its previous value, which is
    ''' empty the first time, so the path box can stay empty and btnSaveDoc then rejects it.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        'select the file to be attached - opens the file explorer browser
        OpenFileDialog1.ShowDialog()
        'show the path in the text box
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks in order that a path was entered, that the file exists on disk and that a description
    ''' was given; any failure warns and returns before the database is touched. It then deletes any
    ''' row with this category and path before inserting, so each path appears once per category.
    ''' Example: saving a.pdf twice with different descriptions leaves one row holding the second
    ''' description.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        'make sure a file has been selected and check it exists
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." _
                & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'make sure a description has been filled in
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim myCmdFile As New OleDbCommand
        Dim myConnFile, myCmdFile2
        Dim strConnectionFile As String
        Dim strSQLFile As String

        strConnectionFile = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        myConnFile = New OleDbConnection(strConnectionFile)
        'On Error Resume Next is used here to avoid having to code to check whether there is already such an order for this
        'This way no duplicate entries can be created since the DELETE * will just return nothing if it doesn't find such an order
        On Error Resume Next

        strSQLFile = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' Under Resume Next, an error in Open, in building the command or in the delete is passed
        ' over, and execution continues with the next statement.
        myConnFile.Open()
        myCmdFile = New OleDbCommand(strSQLFile, myConnFile)
        myCmdFile.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        myCmdFile.ExecuteNonQuery()

        myConnFile.Close()

        ' Error trapping is switched off again here, so a failure in the insert below raises an
        ' exception in the normal way.
        On Error GoTo 0
        ' The connection closed above is opened again for the insert; one OleDbConnection object
        ' can be reopened after Close.
        strSQLFile = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"
        myCmdFile2 = New OleDbCommand(strSQLFile, myConnFile)
        myConnFile.Open()
        myCmdFile = New OleDbCommand(strSQLFile, myConnFile)
        ' The parameters must follow the order of the ? markers: the file path first, then the
        ' description.
        myCmdFile.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        myCmdFile.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        myCmdFile.ExecuteNonQuery()
        myConnFile.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'display all docs
        grdDocs.Columns.Clear()
        ' This is the same query and grid setup as in btnAttFil_Click and btnDeleteDoc_Click; any
        ' change to the columns has to be made in all three places.
        Dim sSQLdocs, sConnectionDocs As String
        Dim dDataAdapterDocs As OleDbDataAdapter
        'sql statement
        sConnectionDocs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLdocs = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        dDataAdapterDocs = New OleDbDataAdapter(sSQLdocs, sConnectionDocs)
        Dim dDataSetDocs As New DataTable
        dDataAdapterDocs.Fill(dDataSetDocs)
        If dDataSetDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dDataSetDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the rows whose category and path match the path box, which is filled by a grid click
    ''' or by the file dialog. A path with no matching row affects 0 rows and shows no message. The
    ''' grid is then refreshed and both boxes are cleared.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        'make sure a file has been selected
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'check whether they really mean to delete
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim myCmdFile As New OleDbCommand
        Dim myConnFile, myCmdFile2
        Dim strConnectionFile As String
        Dim strSQLFile As String

        strConnectionFile = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        myConnFile = New OleDbConnection(strConnectionFile)

        strSQLFile = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        myCmdFile2 = New OleDbCommand(strSQLFile, myConnFile)
        myConnFile.Open()
        myCmdFile = New OleDbCommand(strSQLFile, myConnFile)
        myCmdFile.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        myCmdFile.ExecuteNonQuery()
        myConnFile.Close()

        'display all docs
        grdDocs.Columns.Clear()
        Dim sSQLdocs, sConnectionDocs As String
        Dim dDataAdapterDocs As OleDbDataAdapter
        'sql statement
        sConnectionDocs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQLdocs = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        dDataAdapterDocs = New OleDbDataAdapter(sSQLdocs, sConnectionDocs)
        Dim dDataSetDocs As New DataTable
        dDataAdapterDocs.Fill(dDataSetDocs)
        If dDataSetDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dDataSetDocs
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If

        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' CurrentRow follows the clicked row, and cells 2 and 3 match the columns shown as File name
    ''' and Description, so Delete and View act on the clicked attachment.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        'display the selected file path and description in the relevant text boxes
        txtFilePath.Text = CStr(grdDocs.CurrentRow.Cells(2).Value)
        txtDocDes.Text = CStr(grdDocs.CurrentRow.Cells(3).Value)
    End Sub

    ''' <summary>
    ''' Requires a non-empty path to a file that exists. Passing a document path rather than a
    ''' program lets the shell open the file in the application registered for its extension.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        'make sure a file has been selected and check it exists
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." _
                & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'view file in default program
        'Uses Diagnostics.Process object to start an instance of the application
        Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' HelpNamespace is set from gsHelpFile on each click. The topic follows the first visible
    ''' panel in the order to-do item, attach, notes, reports; if none of them is visible, no help
    ''' opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlToDoItem.Visible = True Then
            Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")

        End If
    End Sub

    ''' <summary>
    ''' Each option that is checked sets its own report name and opens its own preview. With no
    ''' option checked, nothing opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            gsReportFile = "stationery.rpt"
            gsFormula = ""
            Dim frmPrint As New frmPreview
            frmPrint.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supstationery.rpt"
            gsFormula = ""
            Dim frmPrint As New frmPreview
            frmPrint.Show()
        End If
        If rad3.Checked = True Then
            gsReportFile = "cosstationery.rpt"
            gsFormula = ""
            Dim frmPrint As New frmPreview
            frmPrint.Show()
        End If

    End Sub

    ''' <summary>
    ''' The date picker is shown only while its box is checked; btnSave reads a picker's value only
    ''' when its box is checked and otherwise stores an empty string.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A SelectedValue of 0 is refused as no supplier. The handler formats the four optional dates,
    ''' fills empty quantity boxes with "0", and replaces the single Stationery row. It then sends
    ''' each date to the countdown calendar, returns to the to-do panel and reloads the data.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim myCmd As New OleDbCommand
        Dim myConn, myCmd2
        Dim strConnection As String
        Dim strSQL As String

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        myConn = New OleDbConnection(strConnection)

        Dim sNewDeliveryDate, sNewProvideBackupDate, sNewConfirmationDate, sNewDeleteDate As String

        If chkConDat.Checked = True Then
            ' ToShortDateString formats the Date in the current culture without the time.
            sNewDeliveryDate = datConDat.Value.ToShortDateString()
        Else
            ' An empty string marks an unchecked date; the same string is written to the table and
            ' later passed to UpdateCountDownCalendar.
            sNewDeliveryDate = ""
        End If

        If chkProvBkDat.Checked = True Then
            sNewProvideBackupDate = datProvBkDat.Value.ToShortDateString()
        Else
            sNewProvideBackupDate = ""
        End If
        If chkBkCon.Checked = True Then
            sNewConfirmationDate = datBkCon.Value.ToShortDateString()
        Else
            sNewConfirmationDate = ""
        End If
        If chkDelDat.Checked = True Then
            sNewDeleteDate = datDelDat.Value.ToShortDateString()
        Else
            sNewDeleteDate = ""
        End If

        ' Only empty boxes are changed, and the "0" is written back into the box itself, so the
        ' user sees it after saving. Any non-empty text, numeric or not, is sent unchanged.
        If txtKeepDatNum.Text = "" Then
            txtKeepDatNum.Text = "0"
        End If
        If txtInvNum.Text = "" Then
            txtInvNum.Text = "0"
        End If
        If txtEInvNum.Text = "" Then
            txtEInvNum.Text = "0"
        End If
        If txtThankNum.Text = "" Then
            txtThankNum.Text = "0"
        End If
        If txtPlaceNum.Text = "" Then
            txtPlaceNum.Text = "0"
        End If
        If txtTableNum.Text = "" Then
            txtTableNum.Text = "0"
        End If
        If txtMenuNum.Text = "" Then
            txtMenuNum.Text = "0"
        End If
        If txtOOSNum.Text = "" Then
            txtOOSNum.Text = "0"
        End If
        If txtOtherNum.Text = "" Then
            txtOtherNum.Text = "0"
        End If

        ' Emptying Stationery before the insert keeps the table at a single row, which is why
        ' btnSaveNotes can update it with no WHERE clause. The delete and the insert run in
        ' one transaction, so if the insert fails the table keeps its previous row.
        strSQL = "DELETE * FROM Stationery"
        myConn.Open()
        Try
        Dim myTrans As OleDbTransaction = myConn.BeginTransaction()
        ' When a transaction is pending on a connection, OleDbCommand requires that transaction to
        ' be assigned to it, so both the delete and the insert receive myTrans.
        myCmd = New OleDbCommand(strSQL, myConn, myTrans)
        myCmd.ExecuteNonQuery()

        strSQL = "INSERT INTO Stationery (SupID, KeepDatNum, KeepDatDes, InvNum, InvDes, EInvNum, EInvDes, ThankNum, ThankDes, PlaceNum, PlaceDes, TableNum, TableDes, MenuNum, MenuDes, OOSNum, OOSDes, OtherNum, OtherDes, ConDat, ProvBkDat, BkCon, DelDat, DelCol, DelWho, DelInfo, StationeryNotes) "

        ' There are 27 columns and 27 ? markers, in groups of 10, 10 and 7; the two counts must
        ' stay equal.
        strSQL = strSQL & "VALUES (?,?,?,?,?,?,?,?,?,?," _
                 & "?,?,?,?,?,?,?,?,?,?," _
                 & "?,?,?,?,?,?,?)"

        myCmd2 = New OleDbCommand(strSQL, myConn)
        myCmd = New OleDbCommand(strSQL, myConn, myTrans)
        ' Parameters are added in column order because binding is by position. A new column needs
        ' its ? marker and its parameter at the same place in both lists.
        myCmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        myCmd.Parameters.AddWithValue("@KeepDatNum", txtKeepDatNum.Text)
        myCmd.Parameters.AddWithValue("@KeepDatDes", txtKeepDatDes.Text)
        myCmd.Parameters.AddWithValue("@InvNum", txtInvNum.Text)
        myCmd.Parameters.AddWithValue("@InvDes", txtInvDes.Text)
        myCmd.Parameters.AddWithValue("@EInvNum", txtEInvNum.Text)
        myCmd.Parameters.AddWithValue("@EInvDes", txtEInvDes.Text)
        myCmd.Parameters.AddWithValue("@ThankNum", txtThankNum.Text)
        myCmd.Parameters.AddWithValue("@ThankDes", txtThankDes.Text)
        myCmd.Parameters.AddWithValue("@PlaceNum", txtPlaceNum.Text)
        myCmd.Parameters.AddWithValue("@PlaceDes", txtPlaceDes.Text)
        myCmd.Parameters.AddWithValue("@TableNum", txtTableNum.Text)
        myCmd.Parameters.AddWithValue("@TableDes", txtTableDes.Text)
        myCmd.Parameters.AddWithValue("@MenuNum", txtMenuNum.Text)
        myCmd.Parameters.AddWithValue("@MenuDes", txtMenuDes.Text)
        myCmd.Parameters.AddWithValue("@OOSNum", txtOOSNum.Text)
        myCmd.Parameters.AddWithValue("@OOSDes", txtOOSDes.Text)
        myCmd.Parameters.AddWithValue("@OtherNum", txtOtherNum.Text)
        myCmd.Parameters.AddWithValue("@OtherDes", txtOtherDes.Text)
        myCmd.Parameters.AddWithValue("@ConDat", sNewDeliveryDate)
        myCmd.Parameters.AddWithValue("@ProvBkDat", sNewProvideBackupDate)
        myCmd.Parameters.AddWithValue("@BkCon", sNewConfirmationDate)
        myCmd.Parameters.AddWithValue("@DelDat", sNewDeleteDate)
        myCmd.Parameters.AddWithValue("@DelCol", cboDelCol.Text)
        myCmd.Parameters.AddWithValue("@DelWho", txtDelWho.Text)
        myCmd.Parameters.AddWithValue("@DelInfo", txtDelInfo.Text)
        ' The notes box is saved here too, so saving the item also rewrites the notes with
        ' whatever the notes box currently holds.
        myCmd.Parameters.AddWithValue("@StationeryNotes", txtNotes.Text)
        myCmd.ExecuteNonQuery()
        myTrans.Commit()
        Finally
        myConn.Close()
        End Try
        ' The message and the calendar updates run only after the commit and the close; an
        ' exception inside the Try leaves the handler after Finally and skips them.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date is passed together with its table.column key; an unchecked date passes an
        ' empty string.
        TalleTroDecs.UpdateCountDownCalendar(sNewDeliveryDate, "AUTO", "Stationery.ConDat", "", 0)
        TalleTroDecs.UpdateCountDownCalendar(sNewProvideBackupDate, "AUTO", "Stationery.ProvBkDat", "", 0)
        TalleTroDecs.UpdateCountDownCalendar(sNewConfirmationDate, "AUTO", "Stationery.BkCon", "", 0)
        TalleTroDecs.UpdateCountDownCalendar(sNewDeleteDate, "AUTO", "Stationery.DelDat", "", 0)

        ' Clears mMode and shows the to-do item panel before reloading, the same reset the Back
        ' buttons perform.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        'restores the list of to-do items because adding something and updating something else will load the data and if we do
        'add before update it will end up with 2 entries for the same supplier but the 2nd one with nothing in it
        Call DisplayData()
    End Sub

    ''' <summary>
    ''' Shows the picker only while chkConDat is checked, matching the check btnSave uses to decide
    ''' whether this date is saved.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the picker only while chkDelDat is checked, matching the check btnSave uses to decide
    ''' whether this date is saved.
    ''' </summary>
    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected supplier id, gbReturnToMenu = False and this form in globals before
    ''' showing the suppliers form. This form is hidden rather than disposed, so it can be shown
    ''' again with its entries intact.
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
    ''' Same hand-over as btnSuppliers_Click, passing the category id in glCatID before showing the
    ''' costs form and hiding this one.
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
    ''' Reloads the supplier list each time the list opens, so suppliers added elsewhere appear in
    ''' it. Binding a new DataSource resets the selection, so the current SelectedValue is saved
    ''' first and put back afterwards, or the selection is cleared (-1) when nothing was selected.
    ''' Example: with supplier 7 selected, the list is rebuilt and then set back to 7.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        'returns a list of Sup'S and stores it into the lists
        Dim sSQLCaterers, sConnectionCaterers As String
        Dim dDataAdapterCaterers As OleDbDataAdapter
        Dim dDataSetCaterers As DataTable

        sSQLCaterers = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        sConnectionCaterers = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        dDataAdapterCaterers = New OleDbDataAdapter(sSQLCaterers, sConnectionCaterers)
        dDataSetCaterers = New DataTable

        Call dDataAdapterCaterers.Fill(dDataSetCaterers)

        Dim oSupID As Object = cboSupplier.SelectedValue
        cboSupplier.DataSource = dDataSetCaterers
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If


    End Sub

End Class
