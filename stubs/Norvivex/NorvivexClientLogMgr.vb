' Stand-in for the maker's NorvivexClientLogMgr library (can't be had here): only the type of the
' module's text logger is used.
Namespace NorvivexClientLogMgr
    Public Class clsMain
        Public Class clsTextLogManager
        End Class
    End Class
End Namespace
