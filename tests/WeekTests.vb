''' <summary>
''' Checks that subWeek_Get, given a date, fills its two ByRef integers with the first and last days
''' of that date's week as yyyymmdd numbers, including a week ending on 29 February.
''' </summary>
Public Class WeekTests
    <Theory>
    <InlineData("2026/03/01", 20260301, 20260307)>
    <InlineData("2026/03/14", 20260308, 20260314)>
    <InlineData("2026/03/15", 20260315, 20260321)>
    <InlineData("2024/02/25", 20240222, 20240229)>
    Public Sub WeekRangeOfDay(ByVal strDate As String, ByVal intStart As Integer, ByVal intEnd As Integer)
        Dim intWeek_S As Integer
        Dim intWeek_E As Integer

        ModMT2107_Main.subWeek_Get(CDate(strDate), intWeek_S, intWeek_E)

        Assert.Equal(intStart, intWeek_S)
        Assert.Equal(intEnd, intWeek_E)
    End Sub
End Class
