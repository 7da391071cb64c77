''' <summary>
''' Builds a calendar-style grid at load time: 31 day buttons, each with a white label beneath it,
''' plus a text box for input. Clicking a day button finds that button's array index by reference,
''' then copies the text box's current text into the label with the same index. Index 0 of both
''' arrays stays empty, so indices match day numbers.
''' </summary>
Public Class Form1
    Dim Btn_Test As Button
    Dim Btn_Day(31) As Button
    Dim Lbl_Scd(31) As Label
    Dim Txt_Scd As TextBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Btn_Test = New Button
        Btn_Test.Text = "押してね"
        Btn_Test.Location = New Point(10, 10)
        Btn_Test.Size = New Size(80, 20)

        Txt_Scd = New TextBox
        Txt_Scd.Text = "予定を入力"
        Txt_Scd.Location = New Point(10, 10)
        Txt_Scd.Size = New Size(80, 20)
        Me.Controls.Add(Txt_Scd)

        For i = 1 To 31
            Btn_Day(i) = New Button
            Lbl_Scd(i) = New Label
            Btn_Day(i).Text = i
            Lbl_Scd(i).BackColor = Color.White
            ' Seven days per row, 90 pixels apart; for day 8, (i-1)=7 gives column 0, row 1, so
            ' the button sits at (10, 105) and its label at (10, 130).
            Btn_Day(i).Location = New Point(10 + ((i - 1) Mod 7) * 90, 50 + ((i - 1) \ 7) * 55)
            Lbl_Scd(i).Location = New Point(10 + ((i - 1) Mod 7) * 90, 75 + ((i - 1) \ 7) * 55)
            Btn_Day(i).Size = New Size(80, 20)
            Lbl_Scd(i).Size = New Size(80, 20)

            AddHandler Btn_Day(i).Click, New System.EventHandler(AddressOf Btn_Day_Click)
            Me.Controls.Add(Btn_Day(i))
            Me.Controls.Add(Lbl_Scd(i))
        Next i


    End Sub

    Private Sub Btn_Day_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim idx As Integer

        ' Lookup is by reference, so it works for any day button without per-button handlers.
        idx = GetIndex(sender, Btn_Day)

        Lbl_Scd(idx).Text = Txt_Scd.Text

    End Sub


    Public Function GetIndex(ByVal sender As Object, ByVal objCtrl As Object()) As Integer

        Dim i As Integer

        For i = 0 To UBound(objCtrl)
            If sender Is objCtrl(i) Then
                Return i
            End If
        Next

        ' An unmatched search returns UBound+1, since the loop variable has already passed the
        ' last index.
        Return i

    End Function

End Class
