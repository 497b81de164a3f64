Imports System.Globalization
Imports System.Threading
Imports Teldato.Utils

Public Class DateTimeHelperTests

    <Fact>
    Public Sub TruncateMillisecondsDropsTheFraction()
        ' Only the fraction of the second goes: 07:08:09.123 becomes 07:08:09 with every other
        ' field kept.
        Assert.Equal(New Date(2020, 5, 6, 7, 8, 9), DateTimeHelper.TruncateMilliseconds(New Date(2020, 5, 6, 7, 8, 9, 123)))
    End Sub

    <Fact>
    Public Sub GetWeekOfYearFollowsTheCulture()
        ' The culture is thread state that other tests share, so Finally puts it back even when an
        ' assertion fails.
        Dim culture = Thread.CurrentThread.CurrentCulture
        Try
            ' 1 January 2021 is a Friday; de-DE weeks start on Monday and need four days in the
            ' first week, so that day still falls in week 53.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            Assert.Equal(53, DateTimeHelper.GetWeekOfYear(New Date(2021, 1, 1)))
            ' en-US counts the week holding 1 January as week 1, whatever its weekday.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Assert.Equal(1, DateTimeHelper.GetWeekOfYear(New Date(2021, 1, 1)))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub TimespanToStringNamesTheUnitsInGerman()
        ' Positive spans read "in" and negative ones "seit"; zero units are left out, a count of
        ' one is singular, and every unit ends with a space.
        Assert.Equal("in 1 Tag 3 Stunden ", DateTimeHelper.TimespanToString(New TimeSpan(1, 3, 0, 0)))
        Assert.Equal("seit 2 Tage 1 Stunde 5 Minuten ", DateTimeHelper.TimespanToString(-New TimeSpan(2, 1, 5, 0)))
        ' Seconds are not shown: 1 minute 30 seconds gives only the minute.
        Assert.Equal("in 1 Minute ", DateTimeHelper.TimespanToString(New TimeSpan(0, 1, 30)))
    End Sub

    <Fact>
    Public Sub DateDifferentialSplitsTheGapIntoUnits()
        ' 2020-01-01 to 2022-03-15 10:30 splits into 2 years, then 2 months, then 14 days shown as
        ' 2 weeks and 0 days, then 10 hours 30 minutes.
        Dim gap As New DateTimeHelper.DateDifferential(New Date(2020, 1, 1), New Date(2022, 3, 15, 10, 30, 0))
        Assert.Equal(DateTimeHelper.DateDifferential.DateDifferentialType.Ascending, gap.Type)
        Assert.Equal({2, 2, 2, 0, 10, 30, 0}, {gap.Years, gap.Months, gap.Weeks, gap.Days, gap.Hours, gap.Minutes, gap.Seconds}.Select(Function(n) n.Value))
        ' Zero units are skipped in the text and the last one follows "and".
        Assert.Equal("2 years, 2 months, 2 weeks, 10 Hours, and 30 Minutes", gap.ToString)

        Dim back As New DateTimeHelper.DateDifferential(New Date(2020, 1, 2), New Date(2020, 1, 1), DateTimeHelper.DateDifferential.DetailType.Days)
        Assert.Equal(DateTimeHelper.DateDifferential.DateDifferentialType.Descending, back.Type)
        Assert.Equal("1 day", back.ToString)
        ' Units finer than the detail level stay Nothing rather than zero.
        Assert.Null(back.Hours)
        ' With detail Days the times are dropped, so Jan 1 10:00 to Jan 3 09:00 is two days.
        Assert.Equal("2 days", New DateTimeHelper.DateDifferential(New Date(2020, 1, 1, 10, 0, 0), New Date(2020, 1, 3, 9, 0, 0), DateTimeHelper.DateDifferential.DetailType.Days).ToString)

        Dim same As New DateTimeHelper.DateDifferential(New Date(2020, 1, 1), New Date(2020, 1, 1))
        Assert.Equal(DateTimeHelper.DateDifferential.DateDifferentialType.Equal, same.Type)
        ' Equal dates give an empty text.
        Assert.Equal("", same.ToString)
    End Sub

    <Fact>
    Public Sub CreateDifferentialAppliesEveryUnit()
        Dim start As New Date(2020, 1, 1)
        ' Traced from the expected result, positions four to eight are years, months, weeks, days
        ' and hours: 2020-01-01 plus 1 year, 2 months, 3 days and 4 hours is 2021-03-04 04:00.
        Dim later = DateTimeHelper.DateDifferential.CreateDifferential(0, 0, 0, 1, 2, 0, 3, 4, 0, 0, 0, DateTimeHelper.DateDifferential.DateDifferentialType.Ascending, DateTimeHelper.DateDifferential.DetailType.Milliseconds, start)
        Assert.Equal(New Date(2021, 3, 4, 4, 0, 0), later.LaterDate)
        Assert.Equal(DateTimeHelper.DateDifferential.DateDifferentialType.Ascending, later.Type)
        Assert.Equal("1 year, 2 months, 3 days, and 4 Hours", later.ToString)

        Dim earlier = DateTimeHelper.DateDifferential.CreateDifferential(0, 0, 0, 0, 0, 1, 2, 0, 0, 0, 0, DateTimeHelper.DateDifferential.DateDifferentialType.Descending, DateTimeHelper.DateDifferential.DetailType.Milliseconds, start)
        ' Descending subtracts: 1 week and 2 days before 2020-01-01 is 2019-12-23.
        Assert.Equal(New Date(2019, 12, 23), earlier.EarlierDate)
        Assert.Equal(DateTimeHelper.DateDifferential.DateDifferentialType.Descending, earlier.Type)

        ' The date's parts count from 1 January of year 1, so year 3, month 2, day 1, 10:00 means
        ' 2 years, 1 month and 10 hours after the start.
        Dim fromDate = DateTimeHelper.DateDifferential.CreateDifferential(New Date(3, 2, 1, 10, 0, 0), start, DateTimeHelper.DateDifferential.DateDifferentialType.Ascending)
        Assert.Equal(New Date(2022, 2, 1, 10, 0, 0), fromDate.LaterDate)
    End Sub

End Class
