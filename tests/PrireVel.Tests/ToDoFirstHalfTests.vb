Imports PrireVel.My
Imports Mono.Data.Sqlite

Public Class ToDoFirstHalfTests
    ' Each screen: to-do list label, table, a date's tick box and picker, its calendar source.
    Public Shared ReadOnly Screens As New TheoryData(Of String, String, String, String, String) From {
        {"lblVenue", "Venue", "chkProv", "datProv", "Venue.ProvBkDat"},
        {"lblCeremony", "Ceremony", "chkProv", "datProv", "Ceremony.ProvBkDat"},
        {"lblWedBrek", "Breakfast", "chkProv", "datProv", "Breakfast.ProvBkDat"},
        {"lblRec", "Reception", "chkProv", "datProv", "Reception.ProvBkDat"},
        {"lblCater", "Cater", "chkProv", "datProv", "Cater.ProvBkDat"},
        {"lblHoney", "Honeymoon", "chkBkCon", "datBkCon", "Honeymoon.BkCon"},
        {"lblMusic", "Music", "chkProvBkDat", "datProvBkDat", "Music.ProvBkDat"},
        {"lblTransport", "Transport", "chkProv", "datProv", "Transport.ProvBkDat"},
        {"lblPhoto", "Photo", "chkProvBkDat", "datProvBkDat", "Photo.ProvBkDat"},
        {"lblVideo", "Video", "chkProvBkDat", "datProvBkDat", "Video.ProvBkDat"}}

    ''' <summary>Opens a to-do screen as a user does: main menu, To-Do List, the screen's label.</summary>
    Private Shared Function OpenScreen(ByVal label As String) As Form
        ' Starts from the main menu only when the To-Do List is hidden; otherwise the label is
        ' clicked on the list already shown.
        If Not MyProject.Forms.frmToDoList.Visible Then UI.Click(UI.Start().lblToDo)
        Dim list = MyProject.Forms.frmToDoList
        UI.Click(list.Controls.Find(label, True)(0))
        ' The screen just opened is taken to be the last visible open form other than the list
        ' itself.
        Return Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Visible AndAlso f IsNot list)
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Find with searchAllChildren reaches controls inside panels. With no match the (0) index
        ' throws, so a wrong name fails the test at once.
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function AddSupplier(ByVal name As String) As Long
        ' Inserts through its own SQLite connection to gsDBFile, bypassing the forms; only SupNam
        ' is set.
        Using cnn As New SqliteConnection("Data Source=" & gsDBFile & ";Version=3"), cmd = cnn.CreateCommand()
            cnn.Open()
            ' last_insert_rowid runs on the same connection and in the same command, so it returns
            ' the id of this insert.
            cmd.CommandText = "INSERT INTO Suppliers (SupNam) VALUES (@n); SELECT last_insert_rowid();"
            cmd.Parameters.AddWithValue("@n", name)
            Return CLng(cmd.ExecuteScalar())
        End Using
    End Function

    <Theory, MemberData(NameOf(Screens))>
    Public Sub SaveWithSupplierAndDateThenReopenShowsIt(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   Dim supID = AddSupplier("Acme")
                   Dim screen = OpenScreen(label)
                   UI.Click(Ctl(Of Button)(screen, "btnUpdate"))
                   ' The supplier is chosen by SelectedValue, the SupID returned above, rather
                   ' than by position.
                   Ctl(Of ComboBox)(screen, "cboSupplier").SelectedValue = supID
                   Ctl(Of CheckBox)(screen, chk).Checked = True
                   ' Ticking the box makes its date picker visible.
                   Assert.True(Ctl(Of DateTimePicker)(screen, dat).Visible)
                   Ctl(Of DateTimePicker)(screen, dat).Value = Today.AddDays(30)
                   ' Every other combo on the item panel gets its first entry, so the final check
                   ' that all of them are blank after Delete has something to clear.
                   For Each c In Ctl(Of Panel)(screen, "pnlToDoItem").Controls.OfType(Of ComboBox)().Where(Function(x) x.Name <> "cboSupplier")
                       c.SelectedIndex = 0
                   Next
                   Ctl(Of TextBox)(screen, "txtNotes").Text = "Remember"
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnSave"))
                   Assert.Equal("Data saved successfully", UI.Messages.Last())
                   ' The screen's table holds a row whose SupID is the chosen supplier.
                   Assert.Equal(supID, CLng(UI.Query("SELECT SupID FROM " & table).Rows(0)(0)))
                   Dim cc = UI.Query("SELECT CCDate, CCInclude FROM CountdownCalendar WHERE CCAutoSource = '" & source & "'").Rows(0)
                   ' The calendar entry named by the source column takes the picked date and is
                   ' included.
                   Assert.Equal(Today.AddDays(30), CDate(cc(0)))
                   Assert.Equal("Y", cc(1))
                   UI.Click(Ctl(Of Button)(screen, "btnMainMenu"))
                   screen = OpenScreen(label)
                   Assert.Equal(supID, CLng(Ctl(Of ComboBox)(screen, "cboSupplier").SelectedValue))
                   Assert.True(Ctl(Of CheckBox)(screen, chk).Checked)
                   Assert.Equal(Today.AddDays(30), Ctl(Of DateTimePicker)(screen, dat).Value.Date)
                   Assert.Equal("Remember", Ctl(Of TextBox)(screen, "txtNotes").Text)
                   ' Delete empties the table, the calendar entry and every box of the screen.
                   UI.Answer("Yes")
                   UI.Click(Ctl(Of Button)(screen, "btnDelete"))
                   Assert.Equal(0, UI.Query("SELECT * FROM " & table).Rows.Count)
                   ' Delete leaves the calendar row in place with CCInclude set to 'N'.
                   Assert.Equal("N", UI.Query("SELECT CCInclude FROM CountdownCalendar WHERE CCAutoSource = '" & source & "'").Rows(0)(0))
                   Assert.False(Ctl(Of CheckBox)(screen, chk).Checked)
                   Assert.All(Ctl(Of Panel)(screen, "pnlToDoItem").Controls.OfType(Of ComboBox)(), Sub(c) Assert.Equal("", c.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub AMonthFirstCultureStoresTheDayItsPickerShows()
        ' The culture is captured before UI.Run and restored in Finally, so the en-US setting does
        ' not outlast this test.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        UI.Run(Sub()
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                   Try
                       Dim supID = AddSupplier("Acme")
                       Dim screen = OpenScreen("lblHoney")
                       UI.Click(Ctl(Of Button)(screen, "btnUpdate"))
                       Ctl(Of ComboBox)(screen, "cboSupplier").SelectedValue = supID
                       Ctl(Of CheckBox)(screen, "chkBkCon").Checked = True
                       ' The date is 5 January with a 15:04:05 time. Read month-first the wrong
                       ' way round, it would become 1 May; the stored values must also lose the
                       ' time.
                       Ctl(Of DateTimePicker)(screen, "datBkCon").Value = New Date(Today.Year + 1, 1, 5, 15, 4, 5)
                       UI.Answer("OK")
                       UI.Click(Ctl(Of Button)(screen, "btnSave"))
                       ' Both the Honeymoon column and its calendar entry must hold midnight on 5
                       ' January.
                       Assert.Equal(New Date(Today.Year + 1, 1, 5), CDate(UI.Query("SELECT BkCon FROM Honeymoon").Rows(0)(0)))
                       Assert.Equal(New Date(Today.Year + 1, 1, 5), CDate(UI.Query("SELECT CCDate FROM CountdownCalendar WHERE CCAutoSource = 'Honeymoon.BkCon'").Rows(0)(0)))
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub SaveWithNoSupplierKeepsTheStoredRecord(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   Dim supID = AddSupplier("Acme")
                   Dim screen = OpenScreen(label)
                   UI.Click(Ctl(Of Button)(screen, "btnUpdate"))
                   Ctl(Of ComboBox)(screen, "cboSupplier").SelectedValue = supID
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnSave"))
                   UI.Click(Ctl(Of Button)(screen, "btnUpdate"))
                   ' SelectedIndex -1 clears the supplier, so the second save is refused.
                   Ctl(Of ComboBox)(screen, "cboSupplier").SelectedIndex = -1
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnSave"))
                   Assert.Equal("A supplier must be specified.", UI.Messages.Last())
                   ' The refused save leaves the earlier row in place.
                   Assert.Equal(1, UI.Query("SELECT SupID FROM " & table).Rows.Count)
               End Sub)
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub NotesSavedWithNoRecordComeBackAndAreKeptBySave(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   Dim supID = AddSupplier("Acme")
                   Dim screen = OpenScreen(label)
                   UI.Click(Ctl(Of Button)(screen, "btnNot"))
                   Ctl(Of TextBox)(screen, "txtNotes").Text = "Remember"
                   UI.Answer("OK")
                   ' Notes are saved from the notes page before any record exists.
                   UI.Click(Ctl(Of Button)(screen, "btnSaveNotes"))
                   UI.Click(Ctl(Of Button)(screen, "btnMainMenu4"))
                   screen = OpenScreen(label)
                   Assert.Equal("Remember", Ctl(Of TextBox)(screen, "txtNotes").Text)
                   UI.Click(Ctl(Of Button)(screen, "btnUpdate"))
                   Ctl(Of ComboBox)(screen, "cboSupplier").SelectedValue = supID
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnSave"))
                   ' Saving the record afterwards still gives one row, and the notes survive it.
                   Assert.Equal(1, UI.Query("SELECT * FROM " & table).Rows.Count)
                   UI.Click(Ctl(Of Button)(screen, "btnMainMenu"))
                   Assert.Equal("Remember", Ctl(Of TextBox)(OpenScreen(label), "txtNotes").Text)
               End Sub)
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub NotesPrintAfterASupplierNotesReportHasNoSelection(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   AddSupplier("Acme")
                   Dim screen = OpenScreen(label)
                   UI.Click(Ctl(Of Button)(screen, "btnSuppliers"))
                   ' As frmSuppliers' notes print leaves it.
                   gsFormula = "{Suppliers.SupID} = 1"
                   UI.Click(MyProject.Forms.frmSuppliers.Button1)
                   Assert.True(screen.Visible)
                   UI.Click(Ctl(Of Button)(screen, "btnNot"))
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnPrintNotes"))
                   Dim preview = Application.OpenForms.OfType(Of frmPreview)().Last()
                   Assert.StartsWith("Report: ", preview.ReportViewer1.Text)
                   ' The screen's notes report must open with no selection formula even though
                   ' gsFormula was set.
                   Assert.Equal("", preview.ReportViewer1.SelectionFormula)
               End Sub)
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub NotesPageShowsOnlyTheNotesPanelForHelp(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   Dim screen = OpenScreen(label)
                   UI.Click(Ctl(Of Button)(screen, "btnNot"))
                   Assert.True(Ctl(Of Panel)(screen, "pnlNotes").Visible)
                   ' The notes page shows the notes panel and hides the attachment panel.
                   Assert.False(Ctl(Of Panel)(screen, "pnlAttach").Visible)
                   ' No assertion follows: the help click only has to complete while the notes
                   ' page is showing.
                   UI.Click(Ctl(Of PictureBox)(screen, "picBoxHELP"))
               End Sub)
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub FilesReportsAndCostsWorkUnderTheScreensCategory(label As String, table As String, chk As String, dat As String, source As String)
        UI.Run(Sub()
                   Dim screen = OpenScreen(label)
                   ' mlCatID is read by late binding because the screen's type changes with each
                   ' theory row.
                   Dim catID = CLng(CallByName(screen, "mlCatID", CallType.Get))
                   Dim file = IO.Path.GetTempFileName()
                   UI.Click(Ctl(Of Button)(screen, "btnAttFil"))
                   Ctl(Of TextBox)(screen, "txtFilePath").Text = file
                   Ctl(Of TextBox)(screen, "txtDocDes").Text = "Plan"
                   UI.Answer("OK")
                   UI.Click(Ctl(Of Button)(screen, "btnSaveDoc"))
                   Assert.Equal("Plan", UI.Query("SELECT DocDes FROM ToDoFiles WHERE CatID = " & catID).Rows(0)(0))
                   Assert.Equal(1, Ctl(Of DataGridView)(screen, "grdDocs").Rows.Count)
                   UI.Answer("Yes")
                   UI.Click(Ctl(Of Button)(screen, "btnDeleteDoc"))
                   Assert.Equal(0, UI.Query("SELECT * FROM ToDoFiles").Rows.Count)
                   UI.Click(Ctl(Of Button)(screen, "btnBack4"))
                   UI.Click(Ctl(Of Button)(screen, "btnReports"))
                   Dim reports As New List(Of String)
                   For Each radio In {"rad1", "rad2", "rad3"}
                       Ctl(Of RadioButton)(screen, radio).Checked = True
                       UI.Click(Ctl(Of Button)(screen, "btnPrint"))
                       ' Only the first line of each preview's text is kept, and the three radios
                       ' must give three different ones.
                       reports.Add(Application.OpenForms.OfType(Of frmPreview)().Last().ReportViewer1.Text.Split(CChar(vbCr))(0))
                   Next
                   Assert.Equal(3, reports.Distinct().Count())
                   UI.Click(Ctl(Of Button)(screen, "btnBack"))
                   UI.Click(Ctl(Of Button)(screen, "btnCosts"))
                   ' Costs passes the screen's category on through glCatID and hides the screen
                   ' behind the costs form.
                   Assert.Equal(catID, glCatID)
                   Assert.True(MyProject.Forms.frmCosts.Visible)
                   Assert.False(screen.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub BreakfastRefusesANonNumericCountAndCancelRestoresTheRecord()
        UI.Run(Sub()
                   Dim supID = AddSupplier("Acme")
                   Dim screen = DirectCast(OpenScreen("lblWedBrek"), frmBreakfast)
                   UI.Click(screen.btnUpdate)
                   screen.cboSupplier.SelectedValue = supID
                   screen.txtFavNum.Text = "40"
                   UI.Answer("OK")
                   UI.Click(screen.btnSave)
                   UI.Click(screen.btnUpdate)
                   screen.txtFavNum.Text = "lots"
                   UI.Answer("OK")
                   UI.Click(screen.btnSave)
                   ' The non-numeric favour count is refused, and the stored 40 is unchanged.
                   Assert.Equal("Number of Favours must be numeric", UI.Messages.Last())
                   Assert.Equal(40.0, CDbl(UI.Query("SELECT FavNum FROM Breakfast").Rows(0)(0)))
                   ' Cancel reloads the stored record and takes the box out of edit mode.
                   UI.Click(screen.btnCancel)
                   Assert.Equal("40", screen.txtFavNum.Text)
                   Assert.False(screen.txtFavNum.Enabled)
               End Sub)
    End Sub
End Class
