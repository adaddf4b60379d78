' Stand-in for FarsiLibrary.Win.Controls.FADatePicker (third-party, not served here): a small date
' picker for the Persian calendar with the members that frmSearch uses.
Namespace FarsiLibrary.Win.Controls
    Public Class FADatePicker
        Inherits Control
    End Class
End Namespace
