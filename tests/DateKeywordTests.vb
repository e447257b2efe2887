''' <summary>The date keywords of playlist rules, worked out on chosen dates (14 December 2026 is a Monday).</summary>
Public Class DateKeywordTests

    <Fact>
    Public Sub WeekKeywordsCountMondayToSunday()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Track(New SelectionForm())
                   ' Monday, Thursday and Sunday are the first, a middle and the last day of one
                   ' week, so all three must give the same answer.
                   Dim monday As New Date(2026, 12, 14), thursday As New Date(2026, 12, 17), sunday As New Date(2026, 12, 20)
                   ' Even from Monday the 14th itself the answer is the 7th, so the given day
                   ' counts as part of the current week.
                   Assert.Equal({#12/7/2026#, #12/7/2026#, #12/7/2026#}, {sel.getlastmonday(monday), sel.getlastmonday(thursday), sel.getlastmonday(sunday)})
                   ' From Sunday the 20th the answer is still the 13th, so a Sunday belongs to the
                   ' week it ends.
                   Assert.Equal({#12/13/2026#, #12/13/2026#, #12/13/2026#}, {sel.getlastsunday(monday), sel.getlastsunday(thursday), sel.getlastsunday(sunday)})
                   Assert.Equal({#12/14/2026#, #12/14/2026#, #12/14/2026#}, {sel.getcurrmonday(monday), sel.getcurrmonday(thursday), sel.getcurrmonday(sunday)})
                   Assert.Equal({#12/20/2026#, #12/20/2026#, #12/20/2026#}, {sel.getcurrsunday(monday), sel.getcurrsunday(thursday), sel.getcurrsunday(sunday)})
               End Sub)
    End Sub

    <Fact>
    Public Sub MonthKeywordsFindTheFirstAndLastDay()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Track(New SelectionForm())
                   Assert.Equal(#12/1/2026#, sel.getmonthfirstday(#12/17/2026#))
                   Assert.Equal(#12/31/2026#, sel.getmonthlastday(#12/17/2026#))
                   ' 2028 is a leap year, so February ends on the 29th; 2027 is not, so it ends on
                   ' the 28th.
                   Assert.Equal(#2/29/2028#, sel.getmonthlastday(#2/10/2028#))
                   Assert.Equal(#2/28/2027#, sel.getmonthlastday(#2/10/2027#))
               End Sub)
    End Sub

End Class
