' Stand-in for the Pabo.Calendar MonthCalendar control (the manager's schedule calendar): a Windows Forms month calendar that shows the dates in bold and reports day clicks; style settings are kept only.
Imports System.Drawing

Namespace Pabo.Calendar

    Public Enum mcSelectionMode
        None = 0
        [One] = 1
        Multiple = 2
    End Enum

    Public Class DayClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Date] As Date
        Public Sub New(d As Date)
            [Date] = d
        End Sub
    End Class

    Public Class ActiveMonth
        Public Property Month As Integer = Now.Month
        Public Property Year As Integer = Now.Year
    End Class

    Public Class TextStyle
        Public Property Font As Font
        Public Property TextColor As Color
        Public Property BackColor1 As Color
    End Class

    Public Class ItemColors
        Public Property BackColor As Color
        Public Property Border As Color
    End Class

    Public Class MonthColors
        Public ReadOnly Property Focus As New ItemColors
        Public ReadOnly Property Selected As New ItemColors
    End Class

    Public Class MonthStyle
        Public Property BackgroundImage As Image
        Public ReadOnly Property Colors As New MonthColors
        Public Property DateFont As Font
        Public Property TextFont As Font
    End Class

    Partial Public Class DateItem
        Public Property DateColor As Color
        Public Property BoldedDate As Boolean
        Public Property BackColor1 As Color
    End Class

    Partial Public Class MonthCalendar
        Private ReadOnly view As New System.Windows.Forms.MonthCalendar With {.Dock = System.Windows.Forms.DockStyle.Fill, .MaxSelectionCount = 1}

        Public Event DayClick As EventHandler(Of DayClickEventArgs)

        Public ReadOnly Property ActiveMonth As New ActiveMonth
        Public ReadOnly Property Header As New TextStyle
        Public ReadOnly Property Footer As New TextStyle
        Public ReadOnly Property Weekdays As New TextStyle
        Public ReadOnly Property Weeknumbers As New TextStyle
        Public ReadOnly Property Month As New MonthStyle
        Public Property BorderColor As Color
        Public Property Culture As Globalization.CultureInfo
        Public Property ImageList As System.Windows.Forms.ImageList
        Public Property SelectionMode As mcSelectionMode
        Public Property ShowFooter As Boolean
        Public Property ShowWeeknumbers As Boolean

        Public Sub New()
            Controls.Add(view)
            AddHandler view.DateSelected, Sub(s, e) RaiseEvent DayClick(Me, New DayClickEventArgs(e.Start.Date))
            AddHandler view.DateChanged, Sub(s, e) ShowDates()
        End Sub

        Public Property MinDate As Date
        Public Property MaxDate As Date

        Public Sub SelectDate(d As Date)
            view.SetDate(d)
            ShowDates()
        End Sub

        Public Overrides Sub Refresh()
            ShowDates()
            MyBase.Refresh()
        End Sub

        ''' <summary>Bolds every day of the shown months that a date item covers.</summary>
        Private Sub ShowDates()
            Dim range = view.GetDisplayRange(False)
            Dim bold As New List(Of Date)
            Dim d As Date = range.Start.Date
            While d <= range.End.Date
                If GetDateInfo(d).Length > 0 Then bold.Add(d)
                d = d.AddDays(1)
            End While
            view.BoldedDates = bold.ToArray()
        End Sub
    End Class

End Namespace
