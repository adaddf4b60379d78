''' <summary>
''' A Windows form that declares no members beyond those it inherits.
''' </summary>
Public Class frmCallCenter
    Inherits System.Windows.Forms.Form
End Class
