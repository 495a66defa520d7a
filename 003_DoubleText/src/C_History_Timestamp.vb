' Stores a raw timestamp string and formats it for display. StampString reads the first eight
' characters as a sort date through C_DateRoutines, characters 8–9 as the 24-hour hour and
' characters 10–11 as the minute.
Imports tgs_dateroutines
Imports tgs_stringbuilder

Public Class C_History_Timestamp
    Private mtTimeStamp As String = ""
    Public Function StampString() As String
        Dim RoutineDates As New C_DateRoutines()

        ' TimeStamp needs at least 12 characters, or Substring throws.
        Dim dtRunDate As Date = RoutineDates.SortDateToDate(mtTimeStamp.Substring(0, 8))
        Dim NowTime As New C_Time
        NowTime.Hour24Hour = CInt(mtTimeStamp.Substring(8, 2))
        NowTime.Minute = CInt(mtTimeStamp.Substring(10, 2))

        Dim SB As New C_StringBuilder
        With SB
            ' The weekday name is padded right to 10 characters and the date left to 10, so stamps
            ' line up in columns.
            .AppendString(WeekdayName(Weekday(dtRunDate, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday).PadRight(10, CChar(" ")))
            .AppendString(dtRunDate.ToShortDateString.PadLeft(10, CChar(" ")))
            .AppendString(" at ")
            .AppendString(NowTime.Time12Hour)

            Return .FullText
        End With

    End Function
    Public Property TimeStamp As String
        Get
            Return mtTimeStamp
        End Get
        Set(TimeStamp As String)
            mtTimeStamp = TimeStamp
        End Set
    End Property
End Class
