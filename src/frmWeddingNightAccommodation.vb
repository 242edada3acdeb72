''' <summary>
''' A to-do screen that is wholly frmToDoScreen, built with fixed constructor arguments.
''' </summary>
Public Class frmWeddingNightAccommodation
    Inherits frmToDoScreen

    Public Sub New()
        MyBase.New("Accom", 7, "Wedding Night Accommodation", "wednight")
    End Sub
End Class
