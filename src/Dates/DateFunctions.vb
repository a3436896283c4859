' Splits the span between two dates into whole years, months, weeks and leftover days, and returns
' them in a DLDateInterval. CalcDateInterval asks NumberOfMonths for the whole months over the
' full span, turns them into years and moves the start date forward. It then asks again for the
' months that remain, moves forward again, and divides the days left into weeks and days. A thru
' date earlier than the from date gives an all-zero interval.
Namespace Dates
    Module DateFunctions
        Friend Function CalcDateInterval(ByVal fromDate As Date, ByVal thruDate As Date) As DLDateInterval
            Dim newInterval As New DLDateInterval
            Dim leftOver As Integer
            Dim nbrWeeks As Integer
            Dim nbrMonths As Integer
            Dim nbrYears As Integer
            Dim nbrDays As Integer

            ' The holder's fields start at zero, so a reversed range returns zero for every part.
            If DateDiff(DateInterval.Day, fromDate, thruDate) < 0 Then Return newInterval

            nbrMonths = NumberOfMonths(fromDate, thruDate)
            If nbrMonths >= 12 Then
                ' Example: 14 whole months gives 14 \ 12 = 1 year, and the start date moves one
                ' year ahead so the next count sees only the part that remains.
                nbrYears = (nbrMonths \ 12)
                fromDate = fromDate.AddYears(nbrYears)
            Else
                nbrYears = 0
            End If

            nbrMonths = NumberOfMonths(fromDate, thruDate)
            If nbrMonths > 0 Then
                fromDate = fromDate.AddMonths(nbrMonths)
            End If

            nbrDays = CInt(DateDiff(DateInterval.Day, fromDate, thruDate))
            ' Example: 20 remaining days gives leftOver 6 and (20 - 6) \ 7 = 2 weeks, leaving 6
            ' days; 0 to 6 days stay as days.
            If nbrDays > 6 Then
                leftOver = (nbrDays Mod 7)
                nbrWeeks = (nbrDays - leftOver) \ 7
                nbrDays = leftOver
            Else
                nbrWeeks = 0
            End If

            With newInterval
                .Years = nbrYears
                .Months = nbrMonths
                .Weeks = nbrWeeks
                .Days = nbrDays
            End With

            Return newInterval


        End Function

        ''' <summary>
        ''' DateDiff by month counts calendar month boundaries and ignores the day, so the count is
        ''' checked by adding it back. From the 31st of one month to the 1st of the next, DateDiff
        ''' gives 1, but AddMonths lands on that month's last day, which is past thru, so the result
        ''' drops to 0.
        ''' </summary>
        Private Function NumberOfMonths(ByVal fromDate As Date, ByVal thruDate As Date) As Integer
            Dim nbrMonths As Integer = CInt(DateDiff(DateInterval.Month, fromDate, thruDate))

            If nbrMonths <= 0 Then Return 0

            Dim addDate As Date = fromDate.AddMonths(nbrMonths)

            If addDate > thruDate Then
                nbrMonths = nbrMonths - 1
            End If

            Return nbrMonths


        End Function

    End Module


End Namespace

#Region " Date Interval Class "
Namespace Dates
    ''' <summary>
    ''' Plain holder filled by CalcDateInterval; each part defaults to 0.
    ''' </summary>
    Friend Class DLDateInterval
        Private _intYears As Integer = 0
        Private _intMonths As Integer = 0
        Private _intWeeks As Integer = 0
        Private _intDays As Integer = 0

        Friend Property Years() As Integer
            Get
                Return Me._intYears
            End Get
            Set(ByVal value As Integer)
                Me._intYears = value
            End Set
        End Property

        Friend Property Months() As Integer
            Get
                Return Me._intMonths
            End Get
            Set(ByVal value As Integer)
                Me._intMonths = value
            End Set
        End Property

        Friend Property Weeks() As Integer
            Get
                Return Me._intWeeks
            End Get
            Set(ByVal value As Integer)
                Me._intWeeks = value
            End Set
        End Property

        Friend Property Days() As Integer
            Get
                Return Me._intDays
            End Get
            Set(ByVal value As Integer)
                Me._intDays = value
            End Set
        End Property

    End Class

End Namespace
#End Region
