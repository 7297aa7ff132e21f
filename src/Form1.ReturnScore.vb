' Handles the ReturnScore menu item by scoring the hand in the first selected ListView1 row. Five
' integer card values are read from subitems 1 through 5, sorted ascending, and shown in a message
' box. The sorted array then goes through a chain of hand checks, from five of a kind down to any
' pair, each joined to a numbered Yes/No prompt, and the first branch that holds shows its hand
' name. No state is kept between clicks: everything lives in locals and the form's controls.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub MI_ReturnScore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ReturnScore.Click

        ' With nothing selected the click does nothing; with several rows selected only the first
        ' selected index is scored.
        If Me.ListView1.SelectedIndices.Count > 0 Then

            Dim li_slot As Integer = Me.ListView1.SelectedIndices.Item(0)

            ' Subitem 0 is skipped and subitems 1 to 5 hold the cards. CInt throws if any text is
            ' empty or not numeric, and nothing here catches that.
            Dim card0 As Integer = CInt(Me.ListView1.Items(li_slot).SubItems(1).Text)
            Dim card1 As Integer = CInt(Me.ListView1.Items(li_slot).SubItems(2).Text)
            Dim card2 As Integer = CInt(Me.ListView1.Items(li_slot).SubItems(3).Text)
            Dim card3 As Integer = CInt(Me.ListView1.Items(li_slot).SubItems(4).Text)
            Dim card4 As Integer = CInt(Me.ListView1.Items(li_slot).SubItems(5).Text)

            ' An upper bound of 4 gives five slots, indices 0 to 4, one per card.
            Dim li_sorted(4) As Integer

            li_sorted.SetValue(card0, 0)
            li_sorted.SetValue(card1, 1)
            li_sorted.SetValue(card2, 2)
            li_sorted.SetValue(card3, 3)
            li_sorted.SetValue(card4, 4)

            ' Sorting ascending puts equal cards next to each other for the checks below; for
            ' example, 12, 3, 7, 3, 1 becomes 1, 3, 3, 7, 12.
            Array.Sort(li_sorted)

            ' Shows the sorted cards joined by apostrophes, so the example above reads 1'3'3'7'12.
            MsgBox(li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString)

            ' Or does not short-circuit, so each numbered prompt shows before its hand check is
            ' tested. Checks run from the highest hand down, and ElseIf reports only the first
            ' match, so the order sets precedence. Answering Yes to a prompt takes its hand.
            If (FiveOfaKind(li_sorted) Or (MsgBox("1 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                ' Reached when FiveOfaKind holds or the first prompt gets Yes; the later checks
                ' and prompts are then never evaluated.
                MsgBox("5 of a Kind")
            ElseIf (ScoreRoyalFlush(li_sorted) Or (MsgBox("2 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Royal Flush")
            ElseIf (ScoreStraightFlush(li_sorted) Or (MsgBox("3 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Straight Flush")
            ElseIf (ScoreFourofaKind(li_sorted) Or (MsgBox("4 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("4 of a Kind")
            ElseIf (ScoreFullHouse(li_sorted) Or (MsgBox("5 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Full House")
            ElseIf (ScoreFlush(li_sorted) Or (MsgBox("6 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Flush")
            ElseIf (ScoreStraight(li_sorted) Or (MsgBox("7 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Straight")
            ElseIf (ScoreThreeofaKind(li_sorted) Or (MsgBox("8 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("3 of a Kind")
            ElseIf (ScoreTwoPairs(li_sorted) Or (MsgBox("9 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                MsgBox("Two Pairs")
            ElseIf (ScoreRoyalPair(li_sorted) Or (MsgBox("10 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                ' Tested before ScoreAnyPair, so a hand that satisfies both checks is reported as
                ' Royal Pair.
                MsgBox("Royal Pair")
            ElseIf (ScoreAnyPair(li_sorted) Or (MsgBox("11 - " & li_sorted.GetValue(0).ToString & "'" & li_sorted.GetValue(1).ToString & "'" & li_sorted.GetValue(2).ToString & "'" & li_sorted.GetValue(3).ToString & "'" & li_sorted.GetValue(4).ToString, MsgBoxStyle.YesNo) = MsgBoxResult.Yes)) Then
                ' A pair alone reports Low Pair only when NUD_Winnings9 is above zero. At zero or
                ' below, this branch shows nothing, and No Win is not reached because the chain
                ' has already matched here.
                If Me.NUD_Winnings9.Value > 0 Then

                    MsgBox("Low Pair")
                End If
            Else
                ' Reached only when every check returns False and every numbered prompt is
                ' answered No.
                MsgBox("No Win")
            End If

        End If

    End Sub

End Class
