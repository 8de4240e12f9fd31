Imports System.Globalization
Imports System.Threading

Public Class FeastsTest
    Inherits ScratchTest

    ReadOnly Main As New Form1

    <Fact>
    Public Sub ListsEachFeastAtItsNextDateEarliestFirst()
        Main.Show()
        ' en-GB starts the week on Monday: the day names must not follow it.
        For Each Culture In {"en-US", "en-GB"}
            Thread.CurrentThread.CurrentCulture = New CultureInfo(Culture)
            ' Days from Easter Sunday for each feast. Each feast found is removed, so one listed
            ' twice fails its lookup, and Assert.Empty proves none is missing.
            Dim Offsets As New Dictionary(Of String, Integer) From {
                {"Mother's Day (UK)", -21}, {"Good Friday", -2}, {"Easter Monday", 1},
                {"Ascension Day", 39}, {"Whit Monday", 50}, {"Shrove Tuesday", -47}}
            Main.Button3.PerformClick()
            ' Single fails unless exactly one list window is open.
            Dim List As FormFeasts = Application.OpenForms.OfType(Of FormFeasts).Single()
            ' Starting from yesterday lets the first feast fall today; each one after must be
            ' strictly later.
            Dim Previous As Date = DateAndTime.Today.AddDays(-1)
            For Each Line In {List.Label1, List.Label2, List.Label3, List.Label4, List.Label5, List.Label6}
                Dim Parts As String() = Line.Text.Split({" is on "}, StringSplitOptions.None)
                ' Parsed in the culture set above, so the label's date must read back in that
                ' culture.
                Dim Feast As Date = Date.Parse(Parts(1))
                Assert.True(Feast > Previous, Line.Text)
                ' Checked against Easter of the feast's own year: Shrove Tuesday 2024 is 31 March
                ' minus 47 days, which is 13 February.
                Assert.Equal(Main.EasterDate(Feast.Year).AddDays(Offsets(Parts(0))), Feast)
                ' Centred, less 4: a list 300 wide and a label 200 wide give a Left of 46.
                Assert.Equal((List.Width - Line.Width) \ 2 - 4, Line.Left)
                Offsets.Remove(Parts(0))
                Previous = Feast
            Next
            Assert.Empty(Offsets)
            Main.Button3.PerformClick()
            Assert.True(List.IsDisposed)
        Next
    End Sub

    <Fact>
    Public Sub EasterDateGivesKnownEasterSundays()
        ' VB date literals are month/day/year whatever the current culture.
        For Each Known In {#3/23/2008#, #4/24/2011#, #4/21/2019#, #3/31/2024#, #4/25/2038#}
            Assert.Equal(Known, Main.EasterDate(Known.Year))
        Next
    End Sub

End Class
