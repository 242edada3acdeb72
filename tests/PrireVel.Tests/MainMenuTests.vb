Imports PrireVel.My

Public Class MainMenuTests
    <Fact>
    Public Sub SkipLeadsToWeddingDetailsThenNextShowsTheMenu()
        UI.Run(Sub()
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   Assert.True(menu.pnlActivation.Visible)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   Assert.Equal("1", UI.Query("SELECT ActAtt FROM SupActNotes").Rows(0)(0).ToString())
                   Assert.True(menu.pnlCongrats.Visible)
                   menu.txtBride.Text = "Anna"
                   menu.txtGroom.Text = "Ben"
                   menu.datWedding.Checked = True
                   menu.datWedding.Value = Today.AddDays(9)
                   UI.Click(menu.Button1)
                   Assert.Equal("Wedding of Anna and Ben", menu.lblBrideGroom.Text)
                   Assert.Equal("9", menu.lblDays.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ActivateWithAWrongKeySaysItIsIncorrect()
        UI.Run(Sub()
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   menu.txtAct1.Text = "ABCDE"
                   UI.Answer("OK")
                   UI.Click(menu.btnActivate)
                   Assert.StartsWith("The entered Activation Key is incorrect", UI.Messages(0))
                   Assert.Equal(0, UI.Query("SELECT * FROM SupActNotes").Rows.Count)
                   Assert.True(menu.pnlActivation.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheFifthSkipExpiresAndADateLessWeddingShowsTheMenu()
        UI.Run(Sub()
                   UI.Query("INSERT INTO SupActNotes (ActFlg, ActKey, ActAtt, ActExp) VALUES ('N','',4,'N')")
                   UI.Query("INSERT INTO Details (Bride, Groom) VALUES ('Anna','Ben')")
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   Dim row = UI.Query("SELECT ActAtt, ActExp FROM SupActNotes").Rows(0)
                   Assert.Equal("5", row(0).ToString())
                   Assert.Equal("Y", row(1).ToString())
                   Assert.True(menu.pnlMain.Visible)
                   Assert.False(menu.pnlActivation.Visible)
                   Assert.Equal("Date not set", menu.lblDays.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WeddingDetailsWarnStoreAndReopen()
        UI.Run(Sub()
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   UI.Answer("OK")
                   UI.Click(menu.Button1)
                   Assert.Equal("Please enter the Brides name", UI.Messages(1))
                   Assert.True(menu.pnlCongrats.Visible)

                   menu.txtBride.Text = "Anna"
                   menu.txtGroom.Text = "Ben"
                   menu.datWedding.Checked = False
                   UI.Answer("No")
                   UI.Click(menu.Button1)
                   Assert.True(menu.pnlMain.Visible)
                   Assert.Equal("Date not set", menu.lblDays.Text)
                   UI.Click(menu.lblWedDet)
                   Assert.True(menu.pnlCongrats.Visible)
                   Assert.Equal("Anna", menu.txtBride.Text)
                   Assert.False(menu.datWedding.Checked)

                   menu.datWedding.Checked = True
                   menu.datWedding.Value = Today.AddDays(30)
                   UI.Click(menu.Button1)
                   Assert.Equal("30", menu.lblDays.Text)
                   Assert.Equal(Today.AddDays(30), CDate(UI.Query("SELECT WedDat FROM Details").Rows(0)(0)).Date)
                   UI.Click(menu.lblWedDet)
                   Assert.Equal("Ben", menu.txtGroom.Text)
                   Assert.True(menu.datWedding.Checked)
                   Assert.Equal(Today.AddDays(30), menu.datWedding.Value.Date)
               End Sub)
    End Sub
End Class
