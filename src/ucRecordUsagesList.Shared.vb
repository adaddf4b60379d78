' Shared state for a grid control listing record usages: a 51-entry table giving the SQL
' expression behind each grid column, index constants for the columns that need formatting,
' parallel Persian and English lookup tables for weekdays and actions, row colours, and query
' start, count and ordering settings. Every field is Shared, so all instances of the control read
' and change the same values.
Option Strict Off
Option Explicit On

Imports Norvivex4SClientArchive.clsSClientArchive
Imports Norvivex3SettingManagement.clsSetting

Imports Norvivex4SFileProperties.clsFileProperty
Imports Norvivex4CartableManagement.clsCartable
Imports System.Data.OleDb
Imports Farsi
Imports NorvivexSecurityManager.clsSecurity
Imports Norvivex4MediaPlayer

Partial Public Class ucRecordUsagesList
    Inherits System.Windows.Forms.UserControl

    'This array maps user columns to available db table fields
    Shared sColumnNames() As String = {"i.CallId", "p.iId", "p.iCPId", "p.chSystemUserName", _
                                            " p.chUserName", "p.iUserId", "p.chIP", "p.chDateP", _
                                            " p.chDateG", "p.chTime", "p.bProfPlay", "p.iProjectCd", _
                                          " p.iType", "p.chCommet", "p.chComment", "i.[PlayLock]", "i.[Played]", _
                                          " i.[PhoneBookName]", "rs.[ServerName]", "ca.[CardNum]", _
                                          " c.[ChannelNum]", "c.[name]", "[CallerID]", "[CallerIDType]", _
                                          " [CallType]", "[CallNumbers]", "[Duration]", _
                                          " [CallCenterSubscriber]", "[RingCount]", " [StartSaveMode]", _
                                         "[EndSaveMode]", "[OfflineTone]", "[OfflineCid]", _
                                          " [StartSaveDataGregorian]", "[StartSaveDatePersian]", "[StartSaveTime]", _
                                          " OfflinePath.Path + i.FileName + CASE i.SaveType WHEN 0 THEN  '.BIN' WHEN 4 THEN '.tif' WHEN 5 THEN '.tls' WHEN 6 THEN '.MP3' ELSE '.WAV' END", "WeekDay", "Comment", "[Mdc]", "[PRISubscriber]", " i.[CartablID]", _
                                         "i.[FaxID]", "i.[PalsNumber]", _
                                         "[PhoneBookID]", "i.[SecurityCartablId]", _
                                         " [PRICallerId]", "[PRICallerId]", "p.[iType]", "p.[iType]", _
                                          "p.[iType]"}
    ''' <summary>
    ''' Grid column indexes that CellFormatting formats; they follow the grid's 51-column order.
    ''' </summary>
    Public Enum DgvColumn
        ''' <summary>
        ''' Each value is a position in sColumnNames, e.g. chDateP = 7 selects "p.chDateP", Path =
        ''' 36 selects the CASE expression that builds a file path, and ActionType, Action and
        ''' CartableName (48 to 50) all read p.[iType].
        ''' </summary>
        chDateP = 7
        CIDType = 23
        CallType = 24
        HWCall = 25
        Duration = 26
        Subscribers = 27
        RingCount = 28
        StartSaveMode = 29
        EndSaveMode = 30
        SWCall = 31
        SWCid = 32
        GregorianSaveDate = 33
        PersianSaveDate = 34
        SaveTime = 35
        Path = 36
        DayOfweek = 37
        Row = 47
        ActionType = 48
        Action = 49
        CartableName = 50
    End Enum
    ''' <summary>
    ''' Shared, so a value set here through one control instance is what every other instance sees.
    ''' </summary>
    Shared chUser As String = ""
    Shared chAction As String = ""

    ''' <summary>
    ''' Three background colours held once for all instances rather than built per use.
    ''' </summary>
    Shared colInComBkc As System.Drawing.Color = System.Drawing.Color.FromArgb(170, 213, 255)
    Shared colMissedBkc As System.Drawing.Color = System.Drawing.Color.Salmon
    Shared colOutComBkc As System.Drawing.Color = System.Drawing.Color.FromArgb(179, 255, 179)
    ''' <summary>
    ''' Both weekday tables start at Saturday, so the same index gives the Persian name here and the
    ''' English name in sGWeekDay.
    ''' </summary>
    Shared sFWeekDay As String() = {"شنبه", "یکشنبه", "دوشنبه", "سه شنبه", "چهارشنبه", "پنجشنبه", "جمعه"}
    Shared sGWeekDay As String() = {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"}
    ''' <summary>
    ''' fAction and gAction are index-aligned, with 11 entries each; index 0 is Play and index 10 is
    ''' the professional play action.
    ''' </summary>
    Public Shared fAction As String() = {"پخش", "فرستادن به", "کارتابل", "آرشیو گیری", _
                    "مشاهده فکس", "یافتن فایل فیزیکی", "گرفتن مشخصات", _
                    "قفل", "باز کردن قفل", "حذف", "پخش حرفه ای"}
    Public Shared gAction As String() = {"Play", "SendTo", "Cartable", "Archive", _
                      "ViewFax", "FindDirectory", "GetProperties", _
                      "Lock", "UnLock", "Delete", "Play With Goldwave"}


    ''' <summary>
    ''' Starts at 2500 and is shared by all instances.
    ''' </summary>
    Public Shared m_iCount As Integer = 2500
    Public Shared m_iStart As Integer = 0
    Public Shared m_sServer As String = ""
    ''' <summary>
    ''' Sorts newest first, by Gregorian date and then time; the leading and trailing spaces let it
    ''' be appended to other query text without extra spacing.
    ''' </summary>
    Public Shared m_sOrder As String = " Order By p.chDateG desc,chTime desc "
    Public Shared m_sCallInfoQuery As String = ""
    Public Shared m_sPlayedQuery As String = ""

    'Required by the Windows Form Designer


    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
