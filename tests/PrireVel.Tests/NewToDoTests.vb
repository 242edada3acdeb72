Imports PrireVel.My

Public Class NewToDoTests
    ''' <summary>
    ''' Marriage License (one of the four sharing frmToDoScreen): a supplier and consultation date
    ''' saved are shown again when the screen is next opened, the countdown entry takes the date,
    ''' the supplier cannot be deleted while in use, and Delete clears the row and the entry.
    ''' </summary>
    <Fact>
    Public Sub LicenseSavesShowsAndDeletesItsRecord()
        ' Each step runs inside UI.Run. The supplier is inserted straight into the database first,
        ' so it is the only entry and sits at index 0 of the screen's supplier list.
        UI.Run(Sub()
                   UI.Query("INSERT INTO Suppliers(SupNam, CatID) VALUES ('Registry Office', 20)")
                   Dim menu = UI.Start()
                   UI.Click(menu.lblToDo)
                   UI.Click(MyProject.Forms.frmToDoList.lblLicense)
                   Dim f = MyProject.Forms.frmLicense
                   Assert.Equal("Marriage License", f.Label1.Text)
                   ' The fields are filled only after Update, the order a user must follow before
                   ' Save.
                   UI.Click(f.btnUpdate)
                   f.cboSupplier.SelectedIndex = 0
                   f.chkCons.Checked = True
                   f.datCons.Value = New Date(2030, 5, 4)
                   f.txtNotes.Text = "Bring passports"
                   ' The reply is set up before the click that brings up the message after saving.
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   ' Saving also writes the countdown entry keyed 'License.ConDat'. Its date is
                   ' the consultation date, and CCInclude becomes 'Y' because the consultation box
                   ' is ticked.
                   Dim cc = UI.Query("SELECT CCDate, CCInclude FROM CountdownCalendar WHERE CCAutoSource = 'License.ConDat'").Rows(0)
                   Assert.Equal(New Date(2030, 5, 4), CDate(cc(0)))
                   Assert.Equal("Y", cc(1))

                   UI.Click(f.btnMainMenu)
                   UI.Click(MyProject.Forms.frmToDoList.lblLicense)
                   ' The form is fetched again from MyProject.Forms after the trip through the
                   ' menu, so the checks read the instance the label has just shown.
                   f = MyProject.Forms.frmLicense
                   Assert.Equal("Registry Office", f.cboSupplier.Text)
                   Assert.True(f.chkCons.Checked)
                   ' Only the ticked date box comes back ticked; the provisional box stays clear.
                   Assert.False(f.chkProv.Checked)
                   Assert.Equal(New Date(2030, 5, 4), f.datCons.Value.Date)
                   Assert.Equal("Bring passports", f.txtNotes.Text)

                   UI.Click(f.btnSuppliers)
                   UI.Answer("OK")
                   ' Deletion is refused while License holds the supplier. The message names the
                   ' screen by its title, and the row count stays 1.
                   UI.Click(MyProject.Forms.frmSuppliers.btnDel)
                   Assert.Equal("Supplier cannot be deleted.  It is in use for Marriage License", UI.Messages.Last())
                   Assert.Equal(1, UI.Query("SELECT * FROM Suppliers").Rows.Count)
                   ' Button1 leaves the supplier list and brings back the screen that opened it.
                   UI.Click(MyProject.Forms.frmSuppliers.Button1)
                   Assert.True(f.Visible)

                   UI.Answer("Yes")
                   UI.Click(f.btnDelete)
                   Assert.Equal(0, UI.Query("SELECT * FROM License").Rows.Count)
                   ' Delete keeps the calendar row but sets CCInclude to 'N', so Rows(0) still
                   ' exists here.
                   Assert.Equal("N", UI.Query("SELECT CCInclude FROM CountdownCalendar WHERE CCAutoSource = 'License.ConDat'").Rows(0)(0))
                   Assert.False(f.chkCons.Checked)
               End Sub)
    End Sub

    ''' <summary>Hen Night, the twin of Stag Night, keeps its own row in Hen.</summary>
    <Fact>
    Public Sub HenSavesAndShowsItsRecordAndKeepsItsSupplier()
        UI.Run(Sub()
                   UI.Query("INSERT INTO Suppliers(SupNam, CatID) VALUES ('Party Co', 25)")
                   Dim menu = UI.Start()
                   UI.Click(menu.lblToDo)
                   UI.Click(MyProject.Forms.frmToDoList.lblHen)
                   Dim f = MyProject.Forms.frmHen
                   UI.Click(f.btnUpdate)
                   f.cboSupplier.SelectedIndex = 0
                   f.txtDest.Text = "Dublin"
                   f.chkDepDat.Checked = True
                   f.datDepDat.Value = New Date(2030, 4, 1)
                   UI.Answer("OK")
                   UI.Click(f.btnSave)
                   ' Saving Hen leaves Stag empty, which shows that the two screens write separate
                   ' tables.
                   Assert.Equal(0, UI.Query("SELECT * FROM Stag").Rows.Count)

                   UI.Click(f.btnMainMenu)
                   UI.Click(MyProject.Forms.frmToDoList.lblHen)
                   f = MyProject.Forms.frmHen
                   Assert.Equal("Hen Night", f.Label1.Text)
                   Assert.Equal("Party Co", f.cboSupplier.Text)
                   Assert.Equal("Dublin", f.txtDest.Text)
                   Assert.Equal(New Date(2030, 4, 1), f.datDepDat.Value.Date)
                   ' Hen's departure date feeds the calendar entry keyed 'Hen.DepDat'.
                   Assert.Equal(New Date(2030, 4, 1), CDate(UI.Query("SELECT CCDate FROM CountdownCalendar WHERE CCAutoSource = 'Hen.DepDat'").Rows(0)(0)))

                   UI.Click(f.btnSuppliers)
                   UI.Answer("OK")
                   UI.Click(MyProject.Forms.frmSuppliers.btnDel)
                   ' The refusal message again uses the screen title, here Hen Night.
                   Assert.Equal("Supplier cannot be deleted.  It is in use for Hen Night", UI.Messages.Last())
               End Sub)
    End Sub
End Class
