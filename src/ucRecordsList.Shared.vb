' Shared, static part of the records-list user control: the SQL column expressions, the grid
' column indexes, and the row colours and weekday names used to display call records, plus the
' Designer's Dispose override.
Imports System.Drawing
Imports System.Windows.Forms
Imports FarsiLibrary.Win
Imports Norvivex4MediaPlayer
Imports System.ComponentModel

Partial Public Class ucRecordsList
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    Private Shared sColumnNames As String() = New String() {"i.CallId", "i.[PlayLock]", "i.[Played]", "i.[PhoneBookName]", "rs.[ServerName]", "l.[CardNum]", "l.[ChannelNum]", "c.[name]", "[CallerID]", "[CallerIDType]", "[CallType]", "[CallNumbers]", "[Duration]", "[CallCenterSubscriber]", "[RingCount]", "[StartSaveMode]", "[EndSaveMode]", "[OfflineTone]", "[OfflineCid]", "[StartSaveDataGregorian]", "[StartSaveDatePersian]", "[StartSaveTime]", "l.[DBFolderName] + l.[ArchiveFolderName]+ '\'+  rs.[servername]  +  '\' + 'card'  + ltrim(str(l.CardNum)) + 'channel' + ltrim(str(l.ChannelNum)) + '\' +  i.[FileName] +  CASE i.SaveType WHEN 0 THEN '.BIN'   WHEN 4 THEN '.tif' WHEN 5 THEN '.tls' WHEN 6 THEN '.MP3'  ELSE '.WAV' END", "WeekDay", "Comment", "[Mdc]", "[PRICallerId]", "[PRISubscriber]", "i.[CartablID]", "i.[FaxID]", "i.[PalsNumber]", "[PhoneBookID]", "i.[SecurityCartablId]"}
    ''' <summary>
    ''' Grid column indexes: the Designer's PlayImage, Row and CartableName, then OfflineCallInfo's
    ''' columns, each at its table index + 3.
    ''' </summary>
    Public Enum DgvColumn
        PlayImage = 0
        Row = 1
        CartableName = 2
        ''' <summary>
        ''' The gap from 3 to 11 holds columns not named here; 12 is CallerIDType, at index 9 of
        ''' sColumnNames, plus 3.
        ''' </summary>
        CIDType = 12
        CallType = 13
        HWCall = 14
        Duration = 15
        Subscribers = 16
        RingCount = 17
        StartSaveMode = 18
        EndSaveMode = 19
        SWCall = 20
        SWCid = 21
        GregorianSaveDate = 22
        PersianSaveDate = 23
        SaveTime = 24
        ''' <summary>
        ''' Path is the built file-path expression at index 22 of sColumnNames; its CASE picks the
        ''' extension from SaveType, so 6 gives .MP3 and any unlisted value gives .WAV.
        ''' </summary>
        Path = 25
        DayOfweek = 26
    End Enum
    Private Shared colInComBkc As Color = Color.FromArgb(170, 213, 255)
    Private Shared colMissedBkc As Color = Color.Salmon
    Private Shared colOutComBkc As Color = Color.FromArgb(179, 255, 179)
    ''' <summary>
    ''' Parallel to sGWeekDay: the same index names the same day, starting from Saturday at 0.
    ''' </summary>
    Private Shared sFWeekDay As String() = New String() {"شنبه", "یکشنبه", "دوشنبه", "سه شنبه", "چهارشنبه", "پنجشنبه", "جمعه"}
    Private Shared sGWeekDay As String() = New String() {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"}

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Finally block lets the base Dispose run even if disposing the components throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
