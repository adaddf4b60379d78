' Stand-in for FarsiLibrary.Win.Controls.FADatePicker (third-party, not served here): a small date
' picker for the Persian calendar with the members that frmSearch uses.
Imports System.Globalization

Namespace FarsiLibrary.Win.Controls
    ''' <summary>
    ''' A text box that shows its date as yyyy/MM/dd in the Persian calendar and takes a typed one;
    ''' text that is not a Persian date leaves the date as it was and is put back on leaving.
    ''' </summary>
    Public Class FADatePicker
        Inherits TextBox

        Private Shared ReadOnly pc As New PersianCalendar
        Private m_dtSelected As DateTime = DateTime.Today

        Public Sub New()
            MyBase.Text = ToPersian(m_dtSelected)
        End Sub

        ''' <summary>The date, without its time of day; setting it shows it in the Persian calendar.</summary>
        Public Property SelectedDateTime() As DateTime
            Get
                Return m_dtSelected
            End Get
            Set(ByVal value As DateTime)
                m_dtSelected = value.Date
                MyBase.Text = ToPersian(m_dtSelected)
            End Set
        End Property

        ''' <summary>The Persian yyyy/MM/dd of a date, e.g. 2026/12/01 gives 1405/09/10.</summary>
        Private Shared Function ToPersian(ByVal dt As DateTime) As String
            Return pc.GetYear(dt).ToString("0000") & "/" & pc.GetMonth(dt).ToString("00") & "/" & pc.GetDayOfMonth(dt).ToString("00")
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Dim parts() As String = Text.Split("/"c)
            Dim y, m, d As Integer
            If parts.Length = 3 AndAlso Integer.TryParse(parts(0), y) AndAlso Integer.TryParse(parts(1), m) AndAlso Integer.TryParse(parts(2), d) Then
                Try
                    m_dtSelected = pc.ToDateTime(y, m, d, 0, 0, 0, 0)
                Catch ex As ArgumentOutOfRangeException
                End Try
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.Text = ToPersian(m_dtSelected)
            MyBase.OnValidated(e)
        End Sub
    End Class
End Namespace
