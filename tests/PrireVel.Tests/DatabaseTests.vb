Imports PrireVel.My

Public Class DatabaseTests
    <Fact>
    Public Sub RestartShowsTheStoredWeddingAndDaysToGo()
        UI.Run(Sub()
                   UI.Start(weddingInDays:=30)
                   ' This is a new main menu instance, not the default form. Its labels can
                   ' therefore only come from what the earlier start stored: a wedding 30 days out
                   ' shows 30.
                   Dim restarted As New frmMainMenu
                   UI.Open(restarted)
                   UI.Answer("Yes")
                   UI.Click(restarted.btnSkip)
                   Assert.True(restarted.pnlMain.Visible)
                   Assert.Equal("Wedding of Anna and Ben", restarted.lblBrideGroom.Text)
                   Assert.Equal("30", restarted.lblDays.Text)
                   ' The stored wedding date comes back from the query typed as a Date, not as
                   ' text.
                   Assert.IsType(Of Date)(UI.Query("SELECT WedDat FROM Details").Rows(0)(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub CountdownEntryTakesTheDateAsADateAndClearsWithoutOne()
        UI.Run(Sub()
                   ' Yesterday is passed as dd/MM/yyyy text. The row for the source Venue.ConDat
                   ' is expected to hold it as a Date and to be marked included and flagged.
                   UpdateCountDownCalendar(Today.AddDays(-1).ToString("dd/MM/yyyy"), "AUTO", "Venue.ConDat", "", 0)
                   Dim row = UI.Query("SELECT CCDate, CCInclude, CCComFlg FROM CountdownCalendar WHERE CCAutoSource = 'Venue.ConDat'").Rows(0)
                   Assert.Equal(Today.AddDays(-1), row("CCDate"))
                   Assert.Equal("Y", row("CCInclude"))
                   Assert.Equal("Y", row("CCComFlg"))

                   ' A second call for the same source with an empty date keeps that row but marks
                   ' it as not included.
                   UpdateCountDownCalendar("", "AUTO", "Venue.ConDat", "", 0)
                   row = UI.Query("SELECT CCDate, CCInclude FROM CountdownCalendar WHERE CCAutoSource = 'Venue.ConDat'").Rows(0)
                   Assert.Equal("N", row("CCInclude"))
               End Sub)
    End Sub
End Class
