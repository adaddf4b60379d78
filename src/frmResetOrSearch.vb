Public Class frmResetOrSearch
    Inherits System.Windows.Forms.Form
End Class
