' Stand-in for the Pabo.Calendar MonthCalendar control: a list of dates with recurrence, looked up by day.
Namespace Pabo.Calendar

    Public Enum mcDayInfoRecurrence
        None = 0
        Daily = 1
        Weekly = 2
        Monthly = 3
        Yearly = 4
    End Enum

    Public Class DateItem
        Public Property [Date] As Date
        ''' <summary>Last day of a recurrence; Date.MinValue means no end.</summary>
        Public Property Range As Date
        Public Property Pattern As mcDayInfoRecurrence = mcDayInfoRecurrence.None

        Friend Function Covers(ByVal day As Date) As Boolean
            Dim first As Date = Me.Date.Date
            If day < first Then Return False
            If Pattern <> mcDayInfoRecurrence.None AndAlso Range > Date.MinValue AndAlso day > Range.Date Then Return False
            Select Case Pattern
                Case mcDayInfoRecurrence.None : Return day = first
                Case mcDayInfoRecurrence.Daily : Return True
                Case mcDayInfoRecurrence.Weekly : Return day.DayOfWeek = first.DayOfWeek
                Case mcDayInfoRecurrence.Monthly : Return day.Day = first.Day
                Case mcDayInfoRecurrence.Yearly : Return day.Day = first.Day AndAlso day.Month = first.Month
            End Select
            Return False
        End Function
    End Class

    Public Class DateItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DateItem)
    End Class

    Public Class MonthCalendar
        Inherits System.Windows.Forms.Control

        Public ReadOnly Property Dates As New DateItemCollection

        ''' <summary>The items that fall on the given day (time of day ignored).</summary>
        Public Function GetDateInfo(ByVal dt As Date) As DateItem()
            Return Dates.Where(Function(d) d.Covers(dt.Date)).ToArray()
        End Function
    End Class

End Namespace
