' Works with dates, week numbers and time spans, mostly through the current culture, and `Option
' Compare Text` makes string `=` tests in this file case-insensitive. The three shared helpers
' trim sub-second parts, read a culture-dependent week number and render a `TimeSpan` as German
' relative text. The nested `DateDifferential` breaks the span between two dates into calendar
' units from millennia down to milliseconds, in read-only nullable properties. Every constructor
' overload ends in the ten-argument one, which rounds both dates to the chosen detail, orders
' them, then peels whole units off the later date from largest to smallest. The
' `CreateDifferential` overloads go the other way: they add unit offsets to a start date and pass
' both dates back into that constructor, and `ToString` renders the filled units as an English
' list.
Option Compare Text
Imports System.Globalization

Public Class DateTimeHelper

    ''' <summary>
    ''' Round-trips the value through the current culture's default string form, which carries
    ''' seconds but no fractional part, so parsing it back drops everything below a second:
    ''' 10:15:30.750 becomes 10:15:30. Both `ToString` and `Parse` use the current culture, so the
    ''' text they exchange has the same format.
    ''' </summary>
    Public Shared Function TruncateMilliseconds(ByVal dt As DateTime) As DateTime
        Return DateTime.Parse(dt.ToString)
    End Function
    ''' <summary>
    ''' The week number follows the current culture's calendar, week rule and first weekday, so the
    ''' same date can give different numbers under different cultures.
    ''' </summary>
    Public Shared Function GetWeekOfYear(Time As Date) As Integer
        Dim cal As System.Globalization.Calendar
        Dim dfi As DateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
        cal = dfi.Calendar
        Return cal.GetWeekOfYear(Time, dfi.CalendarWeekRule, dfi.FirstDayOfWeek)
    End Function

    ''' <summary>
    ''' Builds a German phrase from days, hours and minutes, with "seit" for negative spans and "in"
    ''' otherwise; a zero span returns just "in " and seconds are never shown.
    ''' </summary>
    Public Shared Function TimespanToString(ByVal Timespan As TimeSpan) As String

        Dim tmp As String = ""

        ' The sign of the whole span picks the prefix; `TimeSpan` components share the span's
        ' sign, so each negative component below is negated for display.
        If Timespan.TotalMinutes < 0 Then
            tmp &= "seit "
        Else
            tmp &= "in "
        End If


        ' Singular is used only for exactly 1 or -1, and zero components add nothing; -1 day 3
        ' hours 5 minutes gives "seit 1 Tag 3 Stunden 5 Minuten " with a trailing space.
        If Timespan.Days > 1 Then
            tmp &= String.Format("{0} Tage ", Timespan.Days)
        ElseIf Timespan.Days > 0 Then
            tmp &= String.Format("{0} Tag ", Timespan.Days)
        ElseIf Timespan.Days < -1 Then
            tmp &= String.Format("{0} Tage ", Timespan.Days * -1)
        ElseIf Timespan.Days < 0 Then
            tmp &= String.Format("{0} Tag ", Timespan.Days * -1)
        End If

        If Timespan.Hours > 1 Then
            tmp &= String.Format("{0} Stunden ", Timespan.Hours)
        ElseIf Timespan.Hours > 0 Then
            tmp &= String.Format("{0} Stunde ", Timespan.Hours)
        ElseIf Timespan.Hours < -1 Then
            tmp &= String.Format("{0} Stunden ", Timespan.Hours * -1)
        ElseIf Timespan.Hours < 0 Then
            tmp &= String.Format("{0} Stunde ", Timespan.Hours * -1)
        End If

        If Timespan.Minutes > 1 Then
            tmp &= String.Format("{0} Minuten ", Timespan.Minutes)
        ElseIf Timespan.Minutes > 0 Then
            tmp &= String.Format("{0} Minute ", Timespan.Minutes)
        ElseIf Timespan.Minutes < -1 Then
            tmp &= String.Format("{0} Minuten ", Timespan.Minutes * -1)
        ElseIf Timespan.Minutes < 0 Then
            tmp &= String.Format("{0} Minute ", Timespan.Minutes * -1)
        End If

        Return tmp

    End Function

    ''' <summary>
    ''' Holds the breakdown of the span between two dates: the order of the dates, the raw
    ''' difference, both dates sorted, and one nullable count per unit that stays `Nothing` when
    ''' that unit was not computed.
    ''' </summary>
    Public Class DateDifferential

        ''' <summary>
        ''' The shorter overloads fill in defaults: the current time as the second date, millisecond
        ''' detail, and every calendar unit from millennia to days enabled.
        ''' </summary>
        Public Sub New(ByVal [date] As DateTime)
            Me.New([date], System.DateTime.Now)
        End Sub
        Public Sub New(ByVal [date] As DateTime, ByVal detail As DateDifferential.DetailType)
            Me.New([date], System.DateTime.Now, detail)
        End Sub
        Public Sub New(ByVal firstDate As DateTime, ByVal secondDate As DateTime)
            Me.New(firstDate, secondDate, DateDifferential.DetailType.Milliseconds)
        End Sub
        Public Sub New(ByVal firstDate As DateTime, ByVal secondDate As DateTime, ByVal detail As DateDifferential.DetailType)
            Me.New(firstDate, secondDate, True, True, True, True, True, True, True, detail)
        End Sub
        ''' <summary>
        ''' Rounds both dates up to the requested detail, classifies their order, then counts whole
        ''' units from the later date back towards the earlier one. The `Calculate…` flags turn
        ''' millennia through days on or off, while hours and smaller are chosen by `detail` alone.
        ''' A unit that is switched off is not counted, so its share falls into the next smaller
        ''' unit that is counted.
        ''' </summary>
        Public Sub New(ByVal firstDate As DateTime, ByVal secondDate As DateTime, ByVal CalculateMillennia As Boolean, ByVal CalculateCenturies As Boolean, ByVal CalculateDecades As Boolean, ByVal CalculateYears As Boolean, ByVal CalculateMonths As Boolean, ByVal CalculateWeeks As Boolean, ByVal CalculateDays As Boolean, ByVal detail As DateDifferential.DetailType)
            '' Set Properties
            Me.AmountOfDetail = detail

            ' Truncate date if required
            If detail < DetailType.Milliseconds Then
                ' Whenever either date has a millisecond part, both lose their own millisecond
                ' part and gain one second, for example 10:00:00.400 and 10:00:05.000 become
                ' 10:00:01 and 10:00:06.
                If firstDate.Millisecond > 0 OrElse secondDate.Millisecond > 0 Then
                    firstDate = firstDate.AddMilliseconds(-firstDate.Millisecond)
                    secondDate = secondDate.AddMilliseconds(-secondDate.Millisecond)
                    firstDate = firstDate.AddSeconds(1)
                    secondDate = secondDate.AddSeconds(1)
                End If
            End If

            ' The same round-up repeats one level higher, and each level sees the dates the
            ' previous level left. So with `Minutes` detail, 10:00:59.500 first becomes 10:01:00
            ' and then has no seconds left to strip.
            If detail < DetailType.Seconds Then
                If firstDate.Second > 0 OrElse secondDate.Second > 0 Then
                    firstDate = firstDate.AddSeconds(-firstDate.Second)
                    secondDate = secondDate.AddSeconds(-secondDate.Second)
                    firstDate = firstDate.AddMinutes(1)
                    secondDate = secondDate.AddMinutes(1)
                End If
            End If

            ' Hour detail example: 10:30 and 12:45 lose their minutes and gain an hour, becoming
            ' 11:00 and 13:00.
            If detail < DetailType.Minutes Then
                If firstDate.Minute > 0 OrElse secondDate.Minute > 0 Then
                    firstDate = firstDate.AddMinutes(-firstDate.Minute)
                    secondDate = secondDate.AddMinutes(-secondDate.Minute)
                    firstDate = firstDate.AddHours(1)
                    secondDate = secondDate.AddHours(1)
                End If
            End If

            ' Day detail example: 10:00 and 14:00 on the same day both become midnight of the next
            ' day, so the pair is classified as `Equal` below.
            If detail < DetailType.Hours Then
                If firstDate.Hour > 0 OrElse secondDate.Hour > 0 Then
                    firstDate = firstDate.AddHours(-firstDate.Hour)
                    secondDate = secondDate.AddHours(-secondDate.Hour)
                    firstDate = firstDate.AddDays(1)
                    secondDate = secondDate.AddDays(1)
                End If
            End If

            ' The comparison goes down to the millisecond only, so two dates differing just in
            ' ticks below a millisecond count as `Equal`, while the `>` test below compares full
            ' ticks.
            If firstDate.Year = secondDate.Year AndAlso firstDate.Month = secondDate.Month AndAlso firstDate.Day = secondDate.Day AndAlso firstDate.Hour = secondDate.Hour AndAlso firstDate.Minute = secondDate.Minute AndAlso firstDate.Second = secondDate.Second AndAlso firstDate.Millisecond = secondDate.Millisecond Then
                Me.Type = DateDifferentialType.Equal
            Else
                If firstDate > secondDate Then
                    Me.Type = DateDifferentialType.Descending
                Else
                    Me.Type = DateDifferentialType.Ascending
                End If
            End If
            ' The sorted copies make the decomposition below independent of argument order, so it
            ' always works on a non-negative span.
            Me.EarlierDate = If(firstDate <= secondDate, firstDate, secondDate)
            Me.LaterDate = If(firstDate <= secondDate, secondDate, firstDate)
            

            ' Output difference if dates are not equal
            If Me.Type <> DateDifferentialType.Equal Then
                Me.Difference = Me.LaterDate - Me.EarlierDate
                ' `workingDate` walks backwards from the later date, and each loop starts where
                ' the previous one stopped. That is why the units must run from largest to
                ' smallest: each unit counts only what the larger units left over.
                Dim workingDate As System.DateTime = Me.LaterDate

                ' Each unit loop steps back one unit while still at or after the earlier date,
                ' then undoes the last step and the last count, which leaves the number of whole
                ' units that fit. The thresholds skip the three largest units and years when the
                ' span has fewer days than that unit, 365242 days being about a thousand years.
                If Me.Difference.TotalDays >= 365242 AndAlso CalculateMillennia Then
                    Me.Millennia = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddYears(-1000)
                        Me.Millennia += 1
                    Loop
                    workingDate = workingDate.AddYears(1000)
                    Me.Millennia -= 1
                End If

                If Me.Difference.TotalDays >= 36524 AndAlso CalculateCenturies Then
                    Me.Centuries = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddYears(-100)
                        Me.Centuries += 1
                    Loop
                    workingDate = workingDate.AddYears(100)
                    Me.Centuries -= 1
                End If

                If Me.Difference.TotalDays >= 3652 AndAlso CalculateDecades Then
                    Me.Decades = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddYears(-10)
                        Me.Decades += 1
                    Loop
                    workingDate = workingDate.AddYears(10)
                    Me.Decades -= 1
                End If

                If Me.Difference.TotalDays >= 365 AndAlso CalculateYears Then
                    Me.Years = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddYears(-1)
                        Me.Years += 1
                    Loop
                    workingDate = workingDate.AddYears(1)
                    Me.Years -= 1
                End If

                ' Months, weeks and days have no size threshold. Example from 2020-01-01 to
                ' 2020-03-15: the month loop reaches 02-15, 01-15 and then 2019-12-15, and it
                ' steps back to 01-15, leaving `Months` = 2.
                If CalculateMonths Then
                    Me.Months = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddMonths(-1)
                        Me.Months += 1
                    Loop
                    workingDate = workingDate.AddMonths(1)
                    Me.Months -= 1
                End If

                ' Continuing the example, weeks go from 01-15 to 01-08 and to 01-01, which is
                ' still counted because the test is `>=`. The loop then overshoots to 12-25 and
                ' returns to 01-01, giving `Weeks` = 2, and the day loop then gives `Days` = 0.
                If CalculateWeeks Then
                    Me.Weeks = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddDays(-7)
                        Me.Weeks += 1
                    Loop
                    workingDate = workingDate.AddDays(7)
                    Me.Weeks -= 1
                End If

                If CalculateDays Then
                    Me.Days = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddDays(-1)
                        Me.Days += 1
                    Loop
                    workingDate = workingDate.AddDays(1)
                    Me.Days -= 1
                End If

                ' These levels use `>=` on `DetailType`, so `Milliseconds` detail also counts
                ' hours, minutes and seconds, while `Days` detail counts none of them.
                If detail >= DetailType.Hours Then
                    Me.Hours = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddHours(-1)
                        Me.Hours += 1
                    Loop
                    workingDate = workingDate.AddHours(1)
                    Me.Hours -= 1
                End If

                If detail >= DetailType.Minutes Then
                    Me.Minutes = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddMinutes(-1)
                        Me.Minutes += 1
                    Loop
                    workingDate = workingDate.AddMinutes(1)
                    Me.Minutes -= 1
                End If

                If detail >= DetailType.Seconds Then
                    Me.Seconds = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddSeconds(-1)
                        Me.Seconds += 1
                    Loop
                    workingDate = workingDate.AddSeconds(1)
                    Me.Seconds -= 1
                End If

                If detail >= DetailType.Milliseconds Then
                    Me.Milliseconds = 0
                    Do While workingDate >= Me.EarlierDate
                        workingDate = workingDate.AddMilliseconds(-1)
                        Me.Milliseconds += 1
                    Loop
                    workingDate = workingDate.AddMilliseconds(1)
                    Me.Milliseconds -= 1
                End If

            End If
        End Sub

        ''' <summary>
        ''' `Ascending` means the first date is the earlier one, and `Descending` means it is the
        ''' later one.
        ''' </summary>
        Public Enum DateDifferentialType
            Ascending
            Descending
            Equal
        End Enum

        ''' <summary>
        ''' The declaration order is significant: the constructor compares these values with `&lt;`
        ''' and `&gt;=`, so each member includes every member above it.
        ''' </summary>
        Public Enum DetailType
            Days
            Hours
            Minutes
            Seconds
            Milliseconds
        End Enum

        ''' <summary>
        ''' Uses the current time as the starting date.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal minDateDiff As DateTime, ByVal differentialType As DateDifferential.DateDifferentialType) As DateDifferential
            Return DateDifferential.CreateDifferential(minDateDiff, System.DateTime.Now, differentialType)
        End Function

        ''' <summary>
        ''' Turns a `DateTime` into offsets by measuring it from `DateTime.MinValue` (year 1, month
        ''' 1, day 1, midnight). For example, 0003-02-05 12:00 gives 2 years, 1 month, 4 days and 12
        ''' hours.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal minDateDiff As DateTime, ByVal startingDate As DateTime, ByVal differentialType As DateDifferential.DateDifferentialType) As DateDifferential
            Return DateDifferential.CreateDifferential(0, 0, 0, minDateDiff.Year - DateTime.MinValue.Year, minDateDiff.Month - DateTime.MinValue.Month, 0, minDateDiff.Day - DateTime.MinValue.Day, minDateDiff.Hour - DateTime.MinValue.Hour, minDateDiff.Minute - DateTime.MinValue.Minute, minDateDiff.Second - DateTime.MinValue.Second, minDateDiff.Millisecond - DateTime.MinValue.Millisecond, differentialType, DetailType.Milliseconds, startingDate)
        End Function

        ''' <summary>
        ''' Starts from the current time with millisecond detail.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal millennia As Integer, ByVal centuries As Integer, ByVal decades As Integer, ByVal years As Integer, ByVal months As Integer, ByVal weeks As Integer, ByVal days As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer, ByVal milliseconds As Integer, ByVal differentialType As DateDifferential.DateDifferentialType) As DateDifferential
            Return DateDifferential.CreateDifferential(millennia, centuries, decades, years, months, weeks, days, hours, minutes, seconds, milliseconds, differentialType, DetailType.Milliseconds, System.DateTime.Now)
        End Function

        ''' <summary>
        ''' Starts from the current time with the given detail.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal millennia As Integer, ByVal centuries As Integer, ByVal decades As Integer, ByVal years As Integer, ByVal months As Integer, ByVal weeks As Integer, ByVal days As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer, ByVal milliseconds As Integer, ByVal differentialType As DateDifferential.DateDifferentialType, ByVal detail As DateDifferential.DetailType) As DateDifferential
            Return DateDifferential.CreateDifferential(millennia, centuries, decades, years, months, weeks, days, hours, minutes, seconds, milliseconds, differentialType, detail, System.DateTime.Now)
        End Function

        ''' <summary>
        ''' Enables every calendar unit from millennia to days.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal millennia As Integer, ByVal centuries As Integer, ByVal decades As Integer, ByVal years As Integer, ByVal months As Integer, ByVal weeks As Integer, ByVal days As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer, ByVal milliseconds As Integer, ByVal differentialType As DateDifferential.DateDifferentialType, ByVal detail As DateDifferential.DetailType, ByVal startingDate As DateTime) As DateDifferential
            Return DateDifferential.CreateDifferential(millennia, centuries, decades, years, months, weeks, days, hours, minutes, seconds, milliseconds, differentialType, detail, startingDate, True, True, True, True, True, True, True)
        End Function

        ''' <summary>
        ''' Applies the offsets to `startingDate` forward for `Ascending` or backward for
        ''' `Descending`, then builds the differential from the start date and the shifted date.
        ''' With positive offsets, the result's `Type` matches the requested one.
        ''' </summary>
        Public Shared Function CreateDifferential(ByVal millennia As Integer, ByVal centuries As Integer, ByVal decades As Integer, ByVal years As Integer, ByVal months As Integer, ByVal weeks As Integer, ByVal days As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer, ByVal milliseconds As Integer, ByVal differentialType As DateDifferential.DateDifferentialType, ByVal detail As DateDifferential.DetailType, ByVal startingDate As DateTime, ByVal calculateMillennia As Boolean, ByVal calculateCenturies As Boolean, ByVal calculateDecades As Boolean, ByVal calculateYears As Boolean, ByVal calculateMonths As Boolean, ByVal calculateWeeks As Boolean, ByVal calculateDays As Boolean) As DateDifferential
            Dim firstDate As DateTime = startingDate
            Dim secondDate As DateTime = startingDate
            ' The additions run from largest unit to smallest, and the order affects the result
            ' because month arithmetic clamps to the last day of the month.
            If differentialType = DateDifferentialType.Ascending Then
                firstDate = firstDate.AddYears(millennia * 1000)
                firstDate = firstDate.AddYears(centuries * 100)
                firstDate = firstDate.AddYears(decades * 10)
                firstDate = firstDate.AddYears(years)
                ' `AddMonths` clamps the day, so 01-31 plus one month gives the last day of
                ' February, and the later day, hour and minute additions start from there.
                firstDate = firstDate.AddMonths(months)
                firstDate = firstDate.AddDays(weeks * 7)
                firstDate = firstDate.AddDays(days)
                firstDate = firstDate.AddHours(hours)
                firstDate = firstDate.AddMinutes(minutes)
                firstDate = firstDate.AddSeconds(seconds)
                firstDate = firstDate.AddMilliseconds(milliseconds)
                Return New DateDifferential(secondDate, firstDate, calculateMillennia, calculateCenturies, calculateDecades, calculateYears, calculateMonths, calculateWeeks, calculateDays, detail)
            ElseIf differentialType = DateDifferentialType.Descending Then
                secondDate = secondDate.AddYears(-millennia * 1000)
                secondDate = secondDate.AddYears(-centuries * 100)
                secondDate = secondDate.AddYears(-decades * 10)
                secondDate = secondDate.AddYears(-years)
                secondDate = secondDate.AddMonths(-months)
                secondDate = secondDate.AddDays(-weeks * 7)
                secondDate = secondDate.AddDays(-days)
                secondDate = secondDate.AddHours(-hours)
                secondDate = secondDate.AddMinutes(-minutes)
                secondDate = secondDate.AddSeconds(-seconds)
                secondDate = secondDate.AddMilliseconds(-milliseconds)
                Return New DateDifferential(firstDate, secondDate, calculateMillennia, calculateCenturies, calculateDecades, calculateYears, calculateMonths, calculateWeeks, calculateDays, detail)
            Else
                Return New DateDifferential(secondDate, firstDate, calculateMillennia, calculateCenturies, calculateDecades, calculateYears, calculateMonths, calculateWeeks, calculateDays, detail)
            End If
        End Function

        ''' <summary>
        ''' Set once by the constructor from the order of the two dates after rounding.
        ''' </summary>
        Public Property Type() As DateDifferential.DateDifferentialType
            Get
                Return Me.m_Type
            End Get
            Private Set(ByVal value As DateDifferential.DateDifferentialType)
                Me.m_Type = value
            End Set
        End Property
        Private m_Type As DateDifferential.DateDifferentialType
        ''' <summary>
        ''' The detail the dates were rounded to; it also decides whether hours, minutes, seconds
        ''' and milliseconds are counted.
        ''' </summary>
        Public Property AmountOfDetail() As DateDifferential.DetailType
            Get
                Return Me.m_AmountOfDetail
            End Get
            Private Set(ByVal value As DateDifferential.DetailType)
                Me.m_AmountOfDetail = value
            End Set
        End Property
        Private m_AmountOfDetail As DetailType
        ''' <summary>
        ''' Like every unit property below, this stays `Nothing` when the unit was not counted,
        ''' either because it was switched off, fell below its size threshold, or the dates were
        ''' equal. That differs from a computed zero.
        ''' </summary>
        Public Property Millennia() As Nullable(Of Integer)
            Get
                Return Me.m_Millennia
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Millennia = value
            End Set
        End Property
        Private m_Millennia As Nullable(Of Integer)
        Public Property Centuries() As Nullable(Of Integer)
            Get
                Return Me.m_Centuries
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Centuries = value
            End Set
        End Property
        Private m_Centuries As Nullable(Of Integer)
        Public Property Decades() As Nullable(Of Integer)
            Get
                Return Me.m_Decades
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Decades = value
            End Set
        End Property
        Private m_Decades As Nullable(Of Integer)
        Public Property Years() As Nullable(Of Integer)
            Get
                Return Me.m_Years
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Years = value
            End Set
        End Property
        Private m_Years As Nullable(Of Integer)
        Public Property Months() As Nullable(Of Integer)
            Get
                Return Me.m_Months
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Months = value
            End Set
        End Property
        Private m_Months As Nullable(Of Integer)
        Public Property Weeks() As Nullable(Of Integer)
            Get
                Return Me.m_Weeks
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Weeks = value
            End Set
        End Property
        Private m_Weeks As Nullable(Of Integer)
        Public Property Days() As Nullable(Of Integer)
            Get
                Return Me.m_Days
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Days = value
            End Set
        End Property
        Private m_Days As Nullable(Of Integer)
        Public Property Hours() As Nullable(Of Integer)
            Get
                Return Me.m_Hours
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Hours = value
            End Set
        End Property
        Private m_Hours As Nullable(Of Integer)
        Public Property Minutes() As Nullable(Of Integer)
            Get
                Return Me.m_Minutes
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Minutes = value
            End Set
        End Property
        Private m_Minutes As Nullable(Of Integer)
        Public Property Seconds() As Nullable(Of Integer)
            Get
                Return Me.m_Seconds
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Seconds = value
            End Set
        End Property
        Private m_Seconds As Nullable(Of Integer)
        Public Property Milliseconds() As Nullable(Of Integer)
            Get
                Return Me.m_Milliseconds
            End Get
            Private Set(ByVal value As Nullable(Of Integer))
                Me.m_Milliseconds = value
            End Set
        End Property
        Private m_Milliseconds As Nullable(Of Integer)
        ''' <summary>
        ''' The plain `TimeSpan` between the two rounded dates, independent of the unit counts.
        ''' </summary>
        Public Property Difference() As System.TimeSpan
            Get
                Return Me.m_Difference
            End Get
            Private Set(ByVal value As System.TimeSpan)
                Me.m_Difference = value
            End Set
        End Property
        Private m_Difference As System.TimeSpan
        ''' <summary>
        ''' The earlier of the two rounded dates; for `Equal` dates it is the first date.
        ''' </summary>
        Public Property EarlierDate() As DateTime
            Get
                Return Me.m_EarlierDate
            End Get
            Private Set(ByVal value As DateTime)
                Me.m_EarlierDate = value
            End Set
        End Property
        Private m_EarlierDate As DateTime
        Public Property LaterDate() As DateTime
            Get
                Return Me.m_LaterDate
            End Get
            Private Set(ByVal value As DateTime)
                Me.m_LaterDate = value
            End Set
        End Property
        Private m_LaterDate As DateTime

        ''' <summary>
        ''' Lists every counted unit greater than zero in English, separated by commas, then puts
        ''' "and" before the last item. Equal dates, or units that are all zero or `Nothing`, give
        ''' an empty string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim tmp As String = ""
            If Me.Millennia.HasValue AndAlso Me.Millennia > 0 Then tmp += Me.Millennia.ToString + " Millenni" & (If(Me.Millennia > 1, "a", "um"))
            If Me.Centuries.HasValue AndAlso Me.Centuries > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Centuries.ToString + " Centur" & (If(Me.Centuries > 1, "ies", "y"))
            If Me.Decades.HasValue AndAlso Me.Decades > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Decades.ToString + " Decade" & (If(Me.Decades > 1, "s", ""))
            If Me.Years.HasValue AndAlso Me.Years > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Years.ToString + " year" & (If(Me.Years > 1, "s", ""))
            If Me.Months.HasValue AndAlso Me.Months > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Months.ToString + " month" & (If(Me.Months > 1, "s", ""))
            If Me.Weeks.HasValue AndAlso Me.Weeks > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Weeks.ToString + " week" & (If(Me.Weeks > 1, "s", ""))
            If Me.Days.HasValue AndAlso Me.Days > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Days.ToString + " day" & (If(Me.Days > 1, "s", ""))
            If Me.Hours.HasValue AndAlso Me.Hours > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Hours.ToString + " Hour" & (If(Me.Hours > 1, "s", ""))
            If Me.Minutes.HasValue AndAlso Me.Minutes > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Minutes.ToString + " Minute" & (If(Me.Minutes > 1, "s", ""))
            If Me.Seconds.HasValue AndAlso Me.Seconds > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Seconds.ToString + " Second" & (If(Me.Seconds > 1, "s", ""))
            If Me.Milliseconds.HasValue AndAlso Me.Milliseconds > 0 Then tmp += (If(tmp = "", "", ", ")) + Me.Milliseconds.ToString + " Millisecond" & (If(Me.Milliseconds > 1, "s", ""))

            ' Splits on the commas to find the last item, whose text keeps its leading space, and
            ' replaces it with "and" plus that text. For two items the search text also includes
            ' the comma, so "1 year, 2 days" becomes "1 year and 2 days". With three or more items
            ' the comma stays, so "1 year, 2 months, 3 days" becomes "1 year, 2 months, and 3
            ' days".
            Dim seperatedCleanString() As String = tmp.Split(","c)
            If seperatedCleanString.Length > 1 Then
                tmp = tmp.Replace(If(seperatedCleanString.Length = 2, ",", "") _
                                + seperatedCleanString(seperatedCleanString.Length - 1), " and" _
                                + seperatedCleanString(seperatedCleanString.Length - 1))
            End If

            Return tmp
        End Function

    End Class
End Class
