Public Class frmWeddingNightAccommodation
    Inherits System.Windows.Forms.Form
End Class
