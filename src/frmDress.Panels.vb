Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmDress
    Inherits System.Windows.Forms.Form

    Private Sub frmDress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sConnection As String
        Dim sSQL As String
        Dim oData As System.Data.OleDb.OleDbDataAdapter
        Dim oTable As DataTable
        Dim ctl As Control     ' This object lets us loop through the form's controls

        mlCatID = 16

        Label1.Text = "Wedding and Bridesmaid Dresses"
        lblSupNam.Text = "Wedding and Bridesmaid Dresses"
        lblSupNam2.Text = "Wedding and Bridesmaid Dresses"
        Label3.Text = "Wedding and Bridesmaid Dresses Reports"
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date the label is left blank instead of showing a day count.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        ' Define the database file that we're going to read
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Define the SQL statement that we're going to execute
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        ' Create the data adapter object and open the data file
        oData = New OleDbDataAdapter(sSQL, sConnection)

        ' Create the table object and fill the table by process the SQL statement
        oTable = New DataTable
        oData.Fill(oTable)

        ' Associate the data loaded into the DataTable with our combo box control
        cboSupplier.DataSource = oTable
        cboSupplier.DisplayMember = "SupNam"
        ' The combo must be bound before DisplayData runs, because DisplayData selects the
        ' supplier by its SupID value. DisplayMember and ValueMember name columns of the SELECT
        ' above, so renaming either column means changing these too.
        cboSupplier.ValueMember = "SupID"

        ' Select the blank row
        cboSupplier.SelectedValue = -1

        ' Read in the data from the Dress table and display it on the form
        DisplayData()

        ' Code alternate color scheme
        BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
        ' Only direct children of the form are recoloured. Labels, panels and buttons inside a
        ' panel keep their designer colours.
        For Each ctl In Me.Controls
            If TypeOf ctl Is Label Then
                ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If

            If TypeOf ctl Is Panel Then
                ctl.BackColor = System.Drawing.Color.FromArgb(255, 240, 245)
            End If

            If TypeOf ctl Is Button Then
                ctl.BackColor = System.Drawing.Color.FromArgb(194, 194, 194)
            End If

        Next ctl

        ' When the form starts up, disable all these kinds of controls so
        ' the user can't change the data in them immediately
        For Each ctl In Me.pnlToDoItem.Controls
            ' Buttons in the panel are not touched here, so they stay usable while the data fields
            ' are locked.
            If TypeOf ctl Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = False
            End If
        Next ctl
    End Sub

    ''' <summary>
    ''' End stops the whole program at once, not just this form. The user is asked to confirm only
    ''' while the detail panel is showing; from any other panel the program ends without asking.
    ''' </summary>
    Private Sub frmDress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If the user clicks the close button on the form (the 'X' in the top
        ' right corner) then quit the program
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbCrLf & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub


    ''' <summary>
    ''' Loads the Dress row and fills the detail panel, then puts the panel back into read-only
    ''' mode. The INNER JOIN returns nothing when the row's SupID has no match in Suppliers, and
    ''' that case is shown the same as an empty table. Only the first row is read, so the form
    ''' treats Dress as holding a single record.
    ''' </summary>
    Private Sub DisplayData()
        ' Purpose : Display the current data on the form

        Dim sConnection As String
        Dim sSQL As String
        Dim oData As System.Data.OleDb.OleDbDataAdapter
        Dim oTable As DataTable
        Dim oRow As DataRow
        Dim ctl As Control     ' This object lets us loop through the form's controls

        ' Define the database file that we're going to read
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Define the SQL statement that we're going to execute
        sSQL = "SELECT Dress.*, Suppliers.SupNam FROM Dress INNER JOIN Suppliers ON Dress.SupID = Suppliers.SupID;"

        ' Create the data adapter object and open the data file
        oData = New OleDbDataAdapter(sSQL, sConnection)

        ' Create the table object and fill the table by process the SQL statement
        oTable = New DataTable
        ' Reloading the data leaves no mode in force, the same as the back buttons do.
        mMode = ""
        oData.Fill(oTable)

        If oTable.Rows.Count <> 0 Then
            ' Pull out the only row in the table
            oRow = oTable.Rows(0)

            ' Assign the database values to the screen controls
            cboSupplier.SelectedValue = oRow("SupID")
            ' Every column read here must hold a value. A DBNull cannot convert to String, and the
            ' assignment would throw.
            txtBDressCos.Text = oRow("BDressCos")
            txtBDressDes.Text = oRow("BDressDes")

            txtBVeilCos.Text = oRow("BVeilCos")
            txtBVeilDes.Text = oRow("BVeilDes")

            txtBTiaCos.Text = oRow("BTiaCos")
            txtBTiaDes.Text = oRow("BTiaDes")

            txtBShoeCos.Text = oRow("BShoeCos")
            txtBShoeDes.Text = oRow("BShoeDes")

            txtBJewelCos.Text = oRow("BJewelCos")
            txtBJewelDes.Text = oRow("BJewelDes")

            txtBLinCos.Text = oRow("BLinCos")
            txtBLinDes.Text = oRow("BLinDes")

            txtBHairCos.Text = oRow("BHairCos")
            txtBHairDes.Text = oRow("BHairDes")

            txtBMDressCos.Text = oRow("BMDressCos")
            txtBMDressNum.Text = oRow("BMDressNum")
            txtBMDressDes.Text = oRow("BMDressDes")

            txtBMShoeCos.Text = oRow("BMShoeCos")
            txtBMShoeNum.Text = oRow("BMShoeNum")
            txtBMShoeDes.Text = oRow("BMShoeDes")

            txtBMJewelCos.Text = oRow("BMJewelCos")
            txtBMJewelNum.Text = oRow("BMJewelNum")
            txtBMJewelDes.Text = oRow("BMJewelDes")

            txtBMHairCos.Text = oRow("BMHairCos")
            txtBMHairNum.Text = oRow("BMHairNum")
            txtBMHairDes.Text = oRow("BMHairDes")

            ' Setting Text rather than SelectedIndex lets the stored value show even if it is not
            ' one of the list items.
            cboDelCol.Text = oRow("DelCol")
            txtDelWho.Text = oRow("DelWho")
            txtDelInfo.Text = oRow("DelInfo")
            txtNotes.Text = oRow("DressNotes")

            ' Dates are stored as text. An empty string means no date, so the box is cleared and
            ' the picker hidden. Any other value must convert to a date within the picker's
            ' allowed range. The same rule holds for each date below.
            If oRow("OrdDat") = "" Then
                chkOrdDat.Checked = False
                datOrdDat.Visible = False
            Else
                chkOrdDat.Checked = True
                datOrdDat.Visible = True
                datOrdDat.Value = oRow("OrdDat")
            End If

            If oRow("OrdDat2") = "" Then
                chkOrdDat2.Checked = False
                datOrdDat2.Visible = False
            Else
                chkOrdDat2.Checked = True
                datOrdDat2.Visible = True
                datOrdDat2.Value = oRow("OrdDat2")
            End If

            If oRow("FitDat") = "" Then
                chkFitDat.Checked = False
                datFitDat.Visible = False
            Else
                chkFitDat.Checked = True
                datFitDat.Visible = True
                datFitDat.Value = oRow("FitDat")
            End If

            If oRow("FitDat2") = "" Then
                chkFitDat2.Checked = False
                datFitDat2.Visible = False
            Else
                chkFitDat2.Checked = True
                datFitDat2.Visible = True
                datFitDat2.Value = oRow("FitDat2")
            End If

            If oRow("AltDat") = "" Then
                chkAltDat.Checked = False
                datAltDat.Visible = False
            Else
                chkAltDat.Checked = True
                datAltDat.Visible = True
                datAltDat.Value = oRow("AltDat")
            End If

            If oRow("AltFitDat") = "" Then
                chkAltFitDat.Checked = False
                datAltFitDat.Visible = False
            Else
                chkAltFitDat.Checked = True
                datAltFitDat.Visible = True
                datAltFitDat.Value = oRow("AltFitDat")
            End If

            If oRow("AltDat2") = "" Then
                chkAltDat2.Checked = False
                datAltDat2.Visible = False
            Else
                chkAltDat2.Checked = True
                datAltDat2.Visible = True
                datAltDat2.Value = oRow("AltDat2")
            End If

            If oRow("AltFitDat2") = "" Then
                chkAltFitDat2.Checked = False
                datAltFitDat2.Visible = False
            Else
                chkAltFitDat2.Checked = True
                datAltFitDat2.Visible = True
                datAltFitDat2.Value = oRow("AltFitDat2")
            End If

            If oRow("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = oRow("DelDat")
            End If

        Else
            ' Set to default values if the database is empty
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1  ' Blank option
            txtBDressCos.Text = ""
            txtBDressDes.Text = ""
            txtBVeilCos.Text = ""
            txtBVeilDes.Text = ""
            txtBTiaCos.Text = ""
            txtBTiaDes.Text = ""
            txtBShoeCos.Text = ""
            txtBShoeDes.Text = ""
            txtBJewelCos.Text = ""
            txtBJewelDes.Text = ""
            txtBLinCos.Text = ""
            txtBLinDes.Text = ""
            txtBHairCos.Text = ""
            txtBHairDes.Text = ""
            txtBMDressCos.Text = ""
            txtBMDressNum.Text = ""
            txtBMDressDes.Text = ""
            txtBMShoeCos.Text = ""
            txtBMShoeNum.Text = ""
            txtBMShoeDes.Text = ""
            txtBMJewelCos.Text = ""
            txtBMJewelNum.Text = ""
            txtBMJewelDes.Text = ""
            txtBMHairCos.Text = ""
            txtBMHairNum.Text = ""
            txtBMHairDes.Text = ""

            chkOrdDat.Checked = False
            chkOrdDat2.Checked = False
            chkFitDat.Checked = False
            chkFitDat2.Checked = False
            chkAltDat.Checked = False
            chkAltFitDat.Checked = False
            chkAltDat2.Checked = False
            chkAltFitDat2.Checked = False
            chkDelDat.Checked = False

            datOrdDat.Visible = False
            datOrdDat2.Visible = False
            datFitDat.Visible = False
            datFitDat2.Visible = False
            datAltDat.Visible = False
            datAltFitDat.Visible = False
            datAltDat2.Visible = False
            datAltFitDat2.Visible = False
            datDelDat.Visible = False

            cboDelCol.SelectedIndex = -1  ' Blank option
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            oTable = New DataTable
            oData = New OleDbDataAdapter("SELECT DressNotes FROM Dress", sConnection)
            oData.Fill(oTable)
            If oTable.Rows.Count <> 0 Then
                txtNotes.Text = oTable.Rows(0)("DressNotes")
            Else
                txtNotes.Text = ""
            End If
        End If

        ' Unlock the form and disable all these kinds of controls
        For Each ctl In Me.pnlToDoItem.Controls
            ' Only direct children of pnlToDoItem are affected; controls inside nested containers
            ' keep their state.
            If TypeOf ctl Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = False
            End If

            If TypeOf ctl Is Button Then
                ctl.Enabled = True
            End If
        Next ctl

        ' These settings run after the loop above, so they override it. Save and Cancel end up
        ' hidden and disabled even though the loop enabled every button.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True
    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        ' When the user clicks the 'Back To Main Menu' button, go back to the main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        ' frmToDoList is the default form instance, so the same menu form is shown again rather
        ' than a new one. Its bounds are copied first so it appears exactly where this form was.
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' When the user clicks the Back button then go back to the Wedding and Bridesmaid page on the reports screen
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    Private Sub frmDress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        ' The reports panel stays visible but sits behind the detail panel; BringToFront decides
        ' which one the user sees. This is why the back button later hides it explicitly.
        pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' When the user clicks the 'Back To Main Menu' button, go back to the main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' When the user clicks the Reports tab make the Reports panel visible and then push it to the front,
        ' and hide all the other panels
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' When the user clicks the Back button on the notes screen then go back to Wedding and Bridesmaid page
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        ' When the user clicks the 'Back To Main Menu' button, go back to the main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        ' Purpose : (a) Save the data on the screen back to the database


        ' Save the changes
        Dim m_OleDbConnection As Object
        Dim m_OleDbCommand2 As New OleDbCommand
        Dim sConnection As String
        Dim sSQL As String

        ' Update the record
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        m_OleDbConnection = New OleDbConnection(sConnection)

        ' There is no WHERE clause, so every row in Dress gets the same notes. This matches
        ' DisplayData, which reads only the first row. With an empty Dress table the notes go
        ' into a new row.
        sSQL = "UPDATE Dress SET DressNotes = ?"

        m_OleDbConnection.Open()
        m_OleDbCommand2 = New OleDbCommand(sSQL, m_OleDbConnection)
        ' OLE DB matches parameters by position, not by name. This value fills the single ? in the
        ' statement.
        m_OleDbCommand2.Parameters.Add("@DressNotes", OleDbType.LongVarWChar).Value = txtNotes.Text
        If m_OleDbCommand2.ExecuteNonQuery() = 0 Then
            m_OleDbCommand2.CommandText = "INSERT INTO Dress (DressNotes) VALUES (?)"
            m_OleDbCommand2.ExecuteNonQuery()
        End If
        m_OleDbConnection.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        ' When the user clicks the Notes tab make the Notes panel visible and then push it to the front,
        ' and hide all the other panels
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' When the user clicks the print button save the data and then go to the print screen

        ' Save the work that the user has done so far
        btnSaveNotes.PerformClick()

        ' Define the report file name
        gsReportFile = "notdresses.rpt"
        gsFormula = ""

        ' Run the report and show it on the screen
        Dim fRep As New frmPreview
        fRep.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        ' Read in any attached documents and show them in the grid
        Dim sConnection As String
        Dim sSQL As String
        Dim oData As System.Data.OleDb.OleDbDataAdapter
        Dim oTable As DataTable

        ' Define the database file that we're going to read
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Define the SQL statement that we're going to execute
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Create the data adapter object and open the data file
        oData = New OleDbDataAdapter(sSQL, sConnection)

        ' Create the table object and fill the table by process the SQL statement
        oTable = New DataTable
        oData.Fill(oTable)

        If oTable.Rows.Count <> 0 Then
            ' If there are attached documents then display them in the grid
            grdDocs.Visible = True

            ' Associate the data loaded into the DataTable with our data grid control
            grdDocs.DataSource = oTable

            ' Hide the first two columns and give the others meaningful headings
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' No attached documents so hide the grid
            grdDocs.Visible = False

        End If

        ' Make the attach files panel visible and hide all other panels
        pnlAttach.Visible = True
        ' Bringing the panel to the front is what makes it show over the others. Hiding them keeps
        ' later Visible checks accurate.
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        ' Wipe the name of the file and the description
        txtFilePath.Text = ""
        ' Clearing both boxes means a later Save or Delete acts only on a path the user has picked
        ' again.
        txtDocDes.Text = ""
    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        ' When the user clicks the 'Back To Main Menu' button, go back to the main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' When the user clicks the Back button on the attach screen then go back to Wedding and Bridesmaid page
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' Select a file and show its path in the text box
        OpenFileDialog1.ShowDialog()
        ' If the dialog is cancelled, FileName keeps its previous value, and that value is copied
        ' into the box.
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        ' Attach documents
        ' Make sure a file has been selected
        If txtFilePath.Text = "" Then
            ' The empty check comes first so the user gets this message rather than the
            ' does-not-exist one. File.Exists also returns False for an empty path.
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Make sure the file actually exists
        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Make sure a description has been entered
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim m_OleDbConnection As Object
        Dim m_OleDbCommand2 As New OleDbCommand
        Dim sConnection As String
        Dim sSQL As String

        ' Update the record
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        m_OleDbConnection = New OleDbConnection(sConnection)

        ' Clean up, in case its been renamed, delete the record first
        On Error GoTo SaveDocFailed

        ' Delete any record with this catID and also
        ' this file path
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' From the On Error above, a failing database step jumps to the message at the end of this
        ' routine. Deleting the same path before inserting keeps
        ' at most one row per path for this category. For example, attaching a.pdf as "Quote" and
        ' then again as "Invoice" leaves one row, described "Invoice".

        m_OleDbConnection.Open()
        m_OleDbCommand2 = New OleDbCommand(sSQL, m_OleDbConnection)
        ' OLE DB parameters are positional. The order of the Add calls must match the order of the
        ' ? marks, and the names are only labels.
        m_OleDbCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        m_OleDbCommand2.ExecuteNonQuery()
        m_OleDbConnection.Close()

        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"

        ' The connection closed above can be opened again for the insert.
        m_OleDbConnection.Open()
        m_OleDbCommand2 = New OleDbCommand(sSQL, m_OleDbConnection)
        m_OleDbCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        ' The second parameter fills the second ?, so DocDes must stay after FilePath.
        m_OleDbCommand2.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        m_OleDbCommand2.ExecuteNonQuery()
        m_OleDbConnection.Close()
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Now display the files in the grid
        Dim oData As System.Data.OleDb.OleDbDataAdapter
        ' The grid is reloaded from the database rather than patched, so it always shows exactly
        ' the rows stored for this category.
        Dim oTable As DataTable

        ' Reset the grid
        grdDocs.Columns.Clear()

        ' Define the database file that we're going to read
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Define the SQL statement that we're going to execute
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Create the data adapter object and open the data file
        oData = New OleDbDataAdapter(sSQL, sConnection)

        ' Create the table object and fill the table by process the SQL statement
        oTable = New DataTable
        oData.Fill(oTable)

        If oTable.Rows.Count <> 0 Then
            ' If there are attached documents then display them in the grid
            grdDocs.Visible = True

            ' Associate the data loaded into the DataTable with our data grid control
            grdDocs.DataSource = oTable

            ' Hide the first two columns and give the others meaningful headings
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' No attached documents so hide the grid
            grdDocs.Visible = False

        End If
        Exit Sub
SaveDocFailed:
        m_OleDbConnection.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        ' Delete the selected file from the attachments list

        ' First, make sure a file has been selected
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the attachment list unchanged.
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim m_OleDbConnection As Object
        Dim m_OleDbCommand2 As New OleDbCommand
        Dim sConnection As String
        Dim sSQL As String

        ' Update the record
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        m_OleDbConnection = New OleDbConnection(sConnection)

        ' Delete any record with this catID and also
        ' this file path
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' Only the database row is removed; the file on disk is not touched. The match on FilePath
        ' is exact, and if no row matches nothing is deleted and the grid is simply reloaded.

        m_OleDbConnection.Open()
        m_OleDbCommand2 = New OleDbCommand(sSQL, m_OleDbConnection)
        m_OleDbCommand2.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        m_OleDbCommand2.ExecuteNonQuery()
        m_OleDbConnection.Close()

        ' Read in any attached documents and show them in the grid
        Dim oData As System.Data.OleDb.OleDbDataAdapter
        Dim oTable As DataTable

        ' Clean up any previous columns in case the file grid is being refreshed
        grdDocs.Columns.Clear()

        ' Define the database file that we're going to read
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Define the SQL statement that we're going to execute
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        ' Create the data adapter object and open the data file
        oData = New OleDbDataAdapter(sSQL, sConnection)

        ' Create the table object and fill the table by process the SQL statement
        oTable = New DataTable
        oData.Fill(oTable)

        ' When the last attachment is removed the grid is hidden, not left empty.
        If oTable.Rows.Count <> 0 Then
            ' If there are attached documents then display them in the grid
            grdDocs.Visible = True

            ' Associate the data loaded into the DataTable with our data grid control
            grdDocs.DataSource = oTable

            ' Hide the first two columns and give the others meaningful headings
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' No attached documents so hide the grid
            grdDocs.Visible = False

        End If

        ' Now wipe the name of the file and its description
        ' from the display to indicate that the file has been deleted
        txtFilePath.Text = ""
        ' Clearing the path also stops a second click on Delete from sending the same path again.
        txtDocDes.Text = ""
    End Sub

End Class
