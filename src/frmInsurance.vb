Public Class frmInsurance
    Inherits System.Windows.Forms.Form
End Class
