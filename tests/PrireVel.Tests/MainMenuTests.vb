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
End Class
