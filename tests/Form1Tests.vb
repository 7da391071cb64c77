''' <summary>
''' Each test builds a fresh Form1. The first two tests show it and reach its controls by position
''' through the two helpers, so they depend on the order in which Form1_Load adds controls. The
''' tests cover the grid layout, a day click copying the text box into that day's label, and
''' GetIndex lookup.
''' </summary>
Public Class Form1Tests

    ' Controls as Form1_Load adds them: the text box, then each day's button and its label.
    Private Shared Function DayButton(ByVal f As Form1, ByVal day As Integer) As Button
        ' Day 1 maps to index 1 and day 31 to index 61.
        Return CType(f.Controls(2 * day - 1), Button)
    End Function

    Private Shared Function DayLabel(ByVal f As Form1, ByVal day As Integer) As Label
        Return CType(f.Controls(2 * day), Label)
    End Function

    <Fact>
    Public Sub StartShowsTheTextBoxAndThe31DaysInTheirGrid()
        Using f As New Form1
            f.Show()
            ' One text box plus 31 button-and-label pairs gives 63.
            Assert.Equal(63, f.Controls.Count)
            Assert.Equal("予定を入力", CType(f.Controls(0), TextBox).Text)
            For day = 1 To 31
                Assert.Equal(day.ToString(), DayButton(f, day).Text)
            Next
            Assert.Equal(New Point(100, 105), DayButton(f, 9).Location)
            ' Day 9's label sits 25 pixels below its button.
            Assert.Equal(New Point(100, 130), DayLabel(f, 9).Location)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnADayPutsTheTextIntoThatDaysLabelOnly()
        Using f As New Form1
            f.Show()
            f.Controls(0).Text = "歯医者 15:00"
            DayButton(f, 31).PerformClick()
            For day = 1 To 31
                ' The other 30 labels must stay empty.
                Assert.Equal(If(day = 31, "歯医者 15:00", ""), DayLabel(f, day).Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GetIndexMatchesByReferenceAndGivesOnePastTheEndForAStranger()
        Using f As New Form1
            Dim a As New Button, b As New Button
            Dim arr() As Button = {Nothing, a, b}
            Assert.Equal(2, f.GetIndex(b, arr))
            ' A button that is not in the array yields arr.Length, here 3.
            Assert.Equal(3, f.GetIndex(New Button, arr))
        End Using
    End Sub

End Class
