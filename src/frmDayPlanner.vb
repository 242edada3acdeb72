Public Class frmDayPlanner
    Inherits System.Windows.Forms.Form
End Class
