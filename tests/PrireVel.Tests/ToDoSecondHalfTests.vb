Imports Mono.Data.Sqlite
Imports PrireVel.My

Public Class ToDoSecondHalfTests
    ''' <summary>Starts the program with suppliers Alpha (1) and Beta (2) and opens a screen from the to-do list.</summary>
    Private Shared Function OpenScreen(ByVal label As String, ByVal formName As String) As Form
        ' UI.Run builds a fresh data file before each test, so these become the only supplier
        ' rows. The tests choose Beta by setting SelectedValue to 2L and Alpha with 1L.
        UI.Query("INSERT INTO Suppliers (SupNam) VALUES ('Alpha'), ('Beta')")
        UI.Click(UI.Start().lblToDo)
        UI.Click(Find(MyProject.Forms.frmToDoList, label))
        ' Only a visible form with that name is taken; a hidden default instance of the same
        ' screen is skipped. First throws if no such form is open, which fails the test at once.
        Return Application.OpenForms.Cast(Of Form).First(Function(f) f.Name = formName AndAlso f.Visible)
    End Function

    Private Shared Function Find(ByVal parent As Control, ByVal name As String) As Control
        ' Searching all children reaches controls nested in panels. First throws when no control
        ' has the name, so a renamed control fails loudly rather than being skipped.
        Return parent.Controls.Find(name, True).First()
    End Function

    Private Shared Function Count(ByVal sql As String) As Integer
        ' Rows are counted, so callers pass SELECT * queries. A COUNT(*) query would always return
        ' one row.
        Return UI.Query(sql).Rows.Count
    End Function

    ''' <summary>
    ''' Each row gives the to-do label, the screen's form name, its table, the notes column as
    ''' stored, and the category ID its entries use in CountdownCalendar.
    ''' </summary>
    <Theory>
    <InlineData("lblFlowers", "frmFlowers", "Flowers", "FlowerNotes", 12)>
    <InlineData("lblRings", "frmRings", "Rings", "RingNotes", 13)>
    <InlineData("lblCake", "frmCake", "Cake", "CakeNotes", 14)>
    <InlineData("lblStationery", "frmStationery", "Stationery", "StationeryNotes", 15)>
    <InlineData("lblDresses", "frmDress", "Dress", "DressNotes", 16)>
    <InlineData("lblSuits", "frmMaleWear", "MaleWear", "MaleWearNotes", 17)>
    <InlineData("lblHair", "frmHair", "Hair", "HairNotes", 18)>
    <InlineData("lblMakeup", "frmMakeup", "Makeup", "HairNotes", 19)>
    <InlineData("lblGifts", "frmGiftList", "GiftList", "GiftListNotes", 22)>
    <InlineData("lblGiftParty", "frmGiftParty", "GiftParty", "GiftPartyNotes", 23)>
    <InlineData("lblStag", "frmStag", "Stag", "PartyNotes", 24)>
    Public Sub SaveReloadNotesReportsAndDelete(ByVal label As String, ByVal formName As String, ByVal table As String, ByVal notes As String, ByVal catID As Integer)
        UI.Run(Sub()
                   Dim f = OpenScreen(label, formName)
                   Dim dated = "SELECT * FROM CountdownCalendar WHERE CCInclude = 'Y' AND CCCatID = " & catID
                   UI.Click(Find(f, "btnUpdate"))
                   ' Saving with no supplier is refused before anything is written.
                   UI.Answer("OK")
                   UI.Click(Find(f, "btnSave"))
                   Assert.Equal("A supplier must be specified.", UI.Messages.Last())
                   ' The empty table shows that the refusal happened before any insert.
                   Assert.Equal(0, Count("SELECT * FROM " & table))
                   Dim cbo = DirectCast(Find(f, "cboSupplier"), ComboBox)
                   cbo.SelectedValue = 2L
                   ' Opening the list again and closing it keeps the chosen supplier.
                   UI.Act(Sub() GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cbo, {EventArgs.Empty}))
                   For Each chk In Find(f, "pnlToDoItem").Controls.OfType(Of CheckBox)()
                       chk.Checked = True
                   Next
                   UI.Answer("OK")
                   UI.Click(Find(f, "btnSave"))
                   Assert.Equal(Count("SELECT * FROM CountdownCalendar WHERE CCCatID = " & catID), Count(dated))
                   ' Back to the to-do list and in again: the stored record is shown.
                   UI.Click(Find(f, "btnMainMenu"))
                   UI.Click(Find(MyProject.Forms.frmToDoList, label))
                   ' The form is looked up again instead of reusing f, so the assertions run
                   ' against the instance now on screen.
                   f = Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = formName AndAlso x.Visible)
                   Assert.Equal("Beta", Find(f, "cboSupplier").Text)
                   ' Notes: saved, and printed without the selection formula a previous report left.
                   UI.Click(Find(f, "btnNot"))
                   Assert.False(Find(f, "pnlAttach").Visible) ' else Help shows the attached-files topic
                   Find(f, "txtNotes").Text = "Book early"
                   gsFormula = "{Guests.TblNo} = ""1"""
                   UI.Answer("OK")
                   UI.Click(Find(f, "btnPrintNotes"))
                   ' Printing the notes also stores them in the notes column of the single saved
                   ' row.
                   Assert.Equal("Book early", UI.Query("SELECT * FROM " & table).Rows(0)(notes))
                   Assert.StartsWith("not", gsReportFile)
                   Assert.Equal("", gsFormula)
                   ' Suppliers and back.
                   UI.Click(Find(f, "btnBack3"))
                   UI.Click(Find(f, "btnSuppliers"))
                   Assert.False(f.Visible)
                   UI.Click(MyProject.Forms.frmSuppliers.Button1)
                   Assert.True(f.Visible)
                   UI.Answer("Yes")
                   UI.Click(Find(f, "btnDelete"))
                   Assert.Equal(0, Count("SELECT * FROM " & table))
                   Assert.Equal(0, Count(dated))
               End Sub)
    End Sub

    ''' <summary>
    ''' Notes are typed and saved before any record exists for the screen. This covers two more
    ''' screens than the previous theory, including Hen and License.
    ''' </summary>
    <Theory>
    <InlineData("lblFlowers", "frmFlowers", "Flowers", "FlowerNotes")>
    <InlineData("lblRings", "frmRings", "Rings", "RingNotes")>
    <InlineData("lblCake", "frmCake", "Cake", "CakeNotes")>
    <InlineData("lblStationery", "frmStationery", "Stationery", "StationeryNotes")>
    <InlineData("lblDresses", "frmDress", "Dress", "DressNotes")>
    <InlineData("lblSuits", "frmMaleWear", "MaleWear", "MaleWearNotes")>
    <InlineData("lblHair", "frmHair", "Hair", "HairNotes")>
    <InlineData("lblMakeup", "frmMakeup", "Makeup", "HairNotes")>
    <InlineData("lblGifts", "frmGiftList", "GiftList", "GiftListNotes")>
    <InlineData("lblGiftParty", "frmGiftParty", "GiftParty", "GiftPartyNotes")>
    <InlineData("lblStag", "frmStag", "Stag", "PartyNotes")>
    <InlineData("lblHen", "frmHen", "Hen", "PartyNotes")>
    <InlineData("lblLicense", "frmToDoScreen", "License", "LicenseNotes")>
    Public Sub NotesSavedBeforeTheRecordAreShownAndKept(ByVal label As String, ByVal formName As String, ByVal table As String, ByVal notes As String)
        UI.Run(Sub()
                   Dim f = OpenScreen(label, formName)
                   UI.Click(Find(f, "btnNot"))
                   Find(f, "txtNotes").Text = "Book early"
                   UI.Answer("OK")
                   UI.Click(Find(f, "btnSaveNotes"))
                   UI.Click(Find(f, "btnBack3"))
                   UI.Click(Find(f, "btnMainMenu"))
                   UI.Click(Find(MyProject.Forms.frmToDoList, label))
                   f = Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = formName AndAlso x.Visible)
                   Assert.Equal("Book early", Find(f, "txtNotes").Text)
                   UI.Click(Find(f, "btnUpdate"))
                   DirectCast(Find(f, "cboSupplier"), ComboBox).SelectedValue = 2L
                   UI.Answer("OK")
                   UI.Click(Find(f, "btnSave"))
                   ' Single throws on zero rows or on more than one, so the test fails if the
                   ' early notes and the record were stored as separate rows.
                   Dim row = UI.Query("SELECT * FROM " & table).Rows.Cast(Of DataRow).Single()
                   ' Joining supplier ID and notes into one string checks both values in a single
                   ' assertion: Beta's ID 2 and the notes typed before the record was saved.
                   Assert.Equal("2 Book early", row("SupID") & " " & row(notes))
               End Sub)
    End Sub

    <Fact>
    Public Sub GiftListSavesGiftsReceivedOnceAndPrintsThem()
        UI.Run(Sub()
                   ' The guests are written straight to the test's data file before the program
                   ' starts, with empty gifts, so the saved values can only come from the grid.
                   Using cnn As New SqliteConnection("Data Source=" & gsDBFile & ";Version=3"), cmd = cnn.CreateCommand()
                       cnn.Open()
                       cmd.CommandText = "INSERT INTO Guests (GuestID, GstNam, Gift) VALUES (1, 'Carl', ''), (2, 'Dora', '')"
                       cmd.ExecuteNonQuery()
                   End Using
                   Dim f As frmGiftList = OpenScreen("lblGifts", "frmGiftList")
                   UI.Click(f.btnSeatingPlan)
                   UI.Click(f.btnUpdateSeatingPlan)
                   f.grdSeatingPlan.Rows(0).Cells(3).Value = "Toaster"
                   f.grdSeatingPlan.Rows(1).Cells(3).Value = "Vase"
                   Dim shown = UI.Messages.Count
                   UI.Answer("OK")
                   UI.Click(f.btnSaverSeatPlan)
                   Assert.Equal(shown + 1, UI.Messages.Count)
                   Assert.Equal("Toaster Vase", String.Join(" ", UI.Query("SELECT Gift FROM Guests ORDER BY GuestID").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
                   ' The supplier report sets a selection formula; the gifts report must not keep it.
                   UI.Click(f.Button1)
                   UI.Click(f.btnReports)
                   f.rad2.Checked = True
                   UI.Click(f.btnPrint)
                   UI.Click(f.btnBack)
                   UI.Click(f.btnSeatingPlan)
                   UI.Click(f.btnPrintGifts)
                   Assert.Equal("giftsrec.rpt", gsReportFile)
                   Assert.Equal("", gsFormula)
               End Sub)
    End Sub

    <Fact>
    Public Sub DressesRefuseANonNumericCost()
        UI.Run(Sub()
                   Dim f As frmDress = OpenScreen("lblDresses", "frmDress")
                   UI.Click(f.btnUpdate)
                   ' Supplier 1 lets the supplier check pass, so the only refusal left is the cost
                   ' text with words in it.
                   f.cboSupplier.SelectedValue = 1L
                   f.txtBDressCos.Text = "900 pounds"
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   Assert.Equal("Please enter the costs without the currency symbol", UI.Messages.Last())
                   ' No Dress row shows the cost check stopped the save before writing.
                   Assert.Equal(0, Count("SELECT * FROM Dress"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MiscellaneousNotesSaveReloadAndPrint()
        UI.Run(Sub()
                   ' The miscellaneous screen is saved without choosing a supplier. Only its notes
                   ' are filled in.
                   Dim f As frmMisc = OpenScreen("lblMisc", "frmMisc")
                   UI.Click(f.btnUpdate)
                   f.txtNotes.Text = "Buy confetti"
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   UI.Click(f.btnMainMenu4)
                   UI.Click(MyProject.Forms.frmToDoList.lblMisc)
                   ' After the round trip through the to-do list, the default instance is read
                   ' again to see what was reloaded from the data file.
                   f = MyProject.Forms.frmMisc
                   Assert.Equal("Buy confetti", f.txtNotes.Text)
                   gsFormula = "{Guests.TblNo} = ""1"""
                   UI.Click(f.btnPrint)
                   Assert.Equal("misc.rpt", gsReportFile)
                   Assert.Equal("", gsFormula)
               End Sub)
    End Sub
End Class
