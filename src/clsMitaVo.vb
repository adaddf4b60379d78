Imports System.IO

''' <summary>
''' The module's shared state: what the host hands over (connection, signed-in user) and the records
''' list's base queries and paging. A Module, so its members are reached bare and qualified alike.
''' </summary>
Public Module clsMitaVo
    Public g_strConnectionString As String = ""
    Public m_uc As NorvivexSecurityManager.clsSecurityManager
    Public strCallInfoTable As String = "OfflineCallInfo"
    Public m_sServer As String = ""

    Public m_sFillQuery As String = ""
    Public m_sSumQuery As String = ""
    Public m_sCountQuery As String = ""
    Public m_sCartableQuery As String = ""
    ''' <summary>The records list's extra condition; shorter than two characters means none.</summary>
    Public m_sQuery As String = ""
    Public m_sOrder As String = " Order By i.StartSaveDataGregorian desc, i.StartSaveTime desc "
    Public m_iCount As Integer = 2500
    Public m_iStart As Integer = 0

    ''' <summary>Opens a folder or a file through the desktop's opener. Under Mono a folder reaches the
    ''' desktop's opener only when the opener is named.</summary>
    Public Sub OpenFolder(ByVal sFolder As String)
        Diagnostics.Process.Start(IIf(Environment.OSVersion.Platform = PlatformID.Unix, "xdg-open", "explorer.exe"), """" & sFolder & """")
    End Sub

    ''' <summary>Writes the message and the place to the module's text log; never throws.</summary>
    Public Sub AddTextLog(ByVal sMessage As String, ByVal sWhere As String)
        Try
            File.AppendAllText(Path.Combine(Path.GetTempPath(), "MitaVo.log"), Now.ToString("yyyy/MM/dd HH:mm:ss") & " [" & sWhere & "] " & sMessage & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub
End Module

Public Enum enmAction
    Delete
    Play
    Write
End Enum

Public Delegate Sub FormTextChangedEventHandler(ByVal sText As String)
Public Delegate Sub OnChangeFontEventHandler(ByVal sFont As String)
