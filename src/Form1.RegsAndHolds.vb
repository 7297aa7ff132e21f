' Handles player registration and hold collection for a five-card dealing game run through VZones
' chat text, plus the menu and button actions around them. GetRegs and GetHolds read the chat
' buffer through DapiGetText, find the most recent host marker, and parse each later "ESP from"
' line into the ListView and the parallel myarrday/myarrday2 name and credit arrays. Buttons and
' menu items refresh holds first, then speak or ESP reminders, pausing for interval milliseconds
' after each message. ScoreRoyalPair and ScoreAnyPair test a dealt hand. Column 6 of each ListView
' row holds the five-digit hold string, and an empty value there means no holds yet.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Provides a method to score a Royal Pair
    Private Function ScoreRoyalPair(ByVal DealArray() As Integer) As Boolean
        ' Converts each card number to a rank from 1 to 13 by removing whole multiples of 13, then
        ' looks for an ace or face-card pair, with special handling when a card is 0.
        Dim count As Integer
        Dim High As Boolean = False
        Dim arr(4) As Integer

        ' Each range maps to a rank, so 14..26 become 1..13. For example, 25 becomes 12 and 52
        ' becomes 13. Only an input of 0 stays 0, because 13, 26, 39 and 52 all map to 13.
        For count = 0 To 4
            If DealArray.GetValue(count) > 39 Then
                arr.SetValue(DealArray.GetValue(count) - 39, count)
            ElseIf DealArray.GetValue(count) > 26 Then
                arr.SetValue(DealArray.GetValue(count) - 26, count)
            ElseIf DealArray.GetValue(count) > 13 Then
                arr.SetValue(DealArray.GetValue(count) - 13, count)
            Else
                arr.SetValue(DealArray.GetValue(count), count)
            End If
        Next
        ' With a 0 card in the hand, holding any single rank of 11, 12, 13 or 1 is enough to
        ' return True, so no real pair is needed.
        If Array.IndexOf(arr, 0) > -1 Then
            If Array.IndexOf(arr, 11) > -1 Then
                High = True
            ElseIf Array.IndexOf(arr, 12) > -1 Then
                High = True
            ElseIf Array.IndexOf(arr, 13) > -1 Then
                High = True
            ElseIf Array.IndexOf(arr, 1) > -1 Then
                High = True
            End If
        Else
            ' After sorting, equal ranks sit next to each other, so checking neighbours finds any
            ' pair. For example, cards 12 and 25 both become 12 and give True, while a pair of 5s
            ' gives False.
            Array.Sort(arr)
            For count = 0 To 3
                If arr.GetValue(count) = arr.GetValue(count + 1) And (arr.GetValue(count) > 10 Or arr.GetValue(count) = 1) Then 'ignore easy ones
                    High = True
                    ' Setting the loop variable to 4 makes Next step it to 5, which ends the For
                    ' loop at the first match.
                    count = 4
                End If
            Next

        End If
        Return High
    End Function

    ' Provides a method to score Any Pair
    Private Function ScoreAnyPair(ByVal DealArray() As Integer) As Boolean
        Dim ret As Boolean = False
        Dim count As Integer
        ' A 0 card makes any hand count as a pair, before any rank conversion is done.
        If Array.IndexOf(DealArray, 0) > -1 Then
            ret = True
        Else
            ' Uses the same rank conversion as ScoreRoyalPair, but any matching adjacent ranks
            ' count, whatever their value.
            Dim Arr(4) As Integer
            For count = 0 To 4
                If DealArray.GetValue(count) > 39 Then
                    Arr.SetValue(DealArray.GetValue(count) - 39, count)
                ElseIf DealArray.GetValue(count) > 26 Then
                    Arr.SetValue(DealArray.GetValue(count) - 26, count)
                ElseIf DealArray.GetValue(count) > 13 Then
                    Arr.SetValue(DealArray.GetValue(count) - 13, count)
                Else
                    Arr.SetValue(DealArray.GetValue(count), count)
                End If
            Next
            Array.Sort(Arr)
            For count = 0 To 3
                If Arr.GetValue(count) = Arr.GetValue(count + 1) Then 'ignore easy ones
                    ret = True
                    count = 4
                End If
            Next

        End If
        Return ret
    End Function

    'grabs regs from vz
    Private Sub Button_GetRegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetRegs.Click
        ' The button is disabled while the slow text grab and parse runs, which blocks a second
        ' click starting an overlapping run.
        Button_GetRegs.Enabled = False
        ' The button's current caption decides which parse runs. Any other caption does nothing.
        If Button_GetRegs.Text = "Get Regs" Then
            GetRegs()
        ElseIf Button_GetRegs.Text = "Get Holds" Then
            GetHolds()
        End If
        Button_GetRegs.Enabled = True
    End Sub

    'parses input from vz to add players to the list as they register
    Private Function GetRegs() As Object
        'declare variables
        Dim name As String
        Dim Index As Integer
        Dim points As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim line As String
        ' Registration lines are compared in lower case, so "Register Me!" also matches this text.
        Dim response As String = "register me!"
        Dim elapsed As System.TimeSpan

        If DapiIsVZThere() = False Then 'check VZones is there
            MsgBox("VZones is not running")
        Else
            'grab text from VZ and parse it
            RTB_Temp.Clear()
            Dim text As Object
            ' Builds a 32678-character buffer of null characters and passes it with its length to
            ' DapiGetText, with a 5000 ms timeout.
            text = New String(vbNullChar, 32678) ' Fill Variant with String of nulls.
            RTB_Temp.Text = DapiGetText(CStr(text), Len(text), 5000)
            ' Fewer than 5 characters of text is treated as a timeout, and no parsing is done.
            If RTB_Temp.TextLength < 5 Then
                MsgBox("DapiTimeOut - No Text Grabbed")
            Else
                'find start round point
                j = 1
                i = 1
                ' Each match moves i just past it, so when no further match is found, i points
                ' just after the last "Starting round N of" line. If there is no such line, i
                ' stays 1 and the whole text is scanned.
                While j > 0
                    j = InStr(i, RTB_Temp.Text, vbLf & hostname & ": Starting round " & RoundNumber.ToString & " of ")
                    If j > 0 Then
                        i = j + 1
                    End If
                End While
                'loop through new lines and look for ESP from. This filters out names eg Bob hold over a thread
                'the last round registration
                While i < RTB_Temp.TextLength And i > 0
                    ' The match starts at the line feed. After j + 1 it points at "E", so the name
                    ' starts 9 characters later, just past "ESP from ". The name runs up to the
                    ' first ": ".
                    j = InStr(i, RTB_Temp.Text, vbLf & "ESP from ")
                    If j > 0 Then
                        j = j + 1
                        ' With no ": " found, k becomes the text length, so the name runs to the
                        ' end and the message part is empty.
                        k = InStr(j, RTB_Temp.Text, ": ")
                        If k < 1 Then
                            k = RTB_Temp.TextLength
                        End If
                        name = Mid(RTB_Temp.Text, j + 9, k - j - 9)
                        ' The next search starts at this line feed, and that is exactly where the
                        ' next vbLf & "ESP from " pattern can begin.
                        i = InStr(k, RTB_Temp.Text, vbLf)
                        ' A last line with no line feed after it runs to the end of the text.
                        If i < 1 Then i = RTB_Temp.TextLength + 1
                        ' The message is the text between ": " and the line feed. For example,
                        ' "ESP from Bob: register me!" gives the name "Bob" and the message
                        ' "register me!".
                        line = Mid(RTB_Temp.Text, k + 2, i - k - 2)
                        If LCase(line) = response Then
                            ' A player is added only if not already listed and if no removal
                            ' announcement for that name appears after this registration line.
                            ' This stops a player the host deleted from being re-added when the
                            ' same buffer is parsed again.
                            If AvieIndex(name) = -1 And InStr(k, RTB_Temp.Text, vbLf & hostname & ": " & name & " has been removed from the list") = 0 Then
                                ListView1.Items.Add(name)
                                Index = AvieIndex(name)
                                ' Adds one empty sub-item per column after the first, so later
                                ' code can index SubItems 1 to 6 directly.
                                For j = 0 To ListView1.Columns.Count - 2
                                    ListView1.Items(Index).SubItems.Add("") 'create sub-items for the dealt card scores etc
                                Next

                                'find a free entry in the array at which to place the new avatar name
                                Index = Array.IndexOf(myarrday, Nothing)
                                If Index = -1 Then
                                    ' ReDim Preserve takes an upper bound, so each array grows by
                                    ' six elements. Both arrays are resized together to keep the
                                    ' name and credit indexes aligned.
                                    ReDim Preserve myarrday(myarrday.Length + 5)
                                    ReDim Preserve myarrday2(myarrday2.Length + 5)
                                    Index = Array.IndexOf(myarrday, Nothing)
                                End If
                                ' Late registrants start with fewer credits. For example, a start
                                ' credit of 100, an activation cost of 10 and round 3 give 100 -
                                ' 10 * 2 = 80.
                                points = CInt(NUD_StartCredit.Value - (NUD_ActivationCost.Value * (RoundNumber - 1)))
                                myarrday.SetValue(name, Index)
                                myarrday2.SetValue(points, Index)

                                ' Busy-waits until interval milliseconds have passed since before
                                ' the ESP call, spacing out consecutive acceptance messages. The
                                ' UI thread is blocked while it waits.
                                RegAcceptedStart = Now
                                DapiESP(name, "Registration Accepted", 5000)
                                RegAcceptedNow = Now
                                elapsed = RegAcceptedNow.Subtract(RegAcceptedStart)
                                While elapsed.TotalMilliseconds < interval
                                    RegAcceptedNow = Now
                                    elapsed = RegAcceptedNow.Subtract(RegAcceptedStart)
                                End While
                            End If
                        End If
                    Else
                        ' Setting i to 0 ends the scan loop once no more "ESP from" lines remain.
                        i = 0
                    End If
                End While
            End If
        End If
        i = 0
        ' These steps run even when VZones was not found or no text was grabbed, so the backup,
        ' sort and player count are refreshed either way.
        ListView1.Sort()

        RunBackup()
        ReSort_Points()

        SBP_PlayersAmount.Text = ListView1.Items.Count.ToString
    End Function

    'grabs and parses holds from vz
    Private Function GetHolds() As Object
        'declare vars
        Dim name As String
        Dim Index As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim line As String
        Dim Card1 As String
        Dim Card2 As String
        Dim Card3 As String
        Dim Card4 As String
        Dim Card5 As String

        If DapiIsVZThere() = False Then 'check vz is there
            MsgBox("VZones is not running")
        Else
            'grab the text from vz and parse
            RTB_Temp.Clear()
            Dim text As Object
            text = New String(vbNullChar, 32678) ' Fill Variant with String of nulls.
            RTB_Temp.Text = DapiGetText(CStr(text), Len(text), 5000)
            If RTB_Temp.TextLength < 5 Then
                MsgBox("DapiTimeOut - No Text Grabbed")
            Else
                'find start of dealing point
                j = 1
                i = 1
                While j > 0
                    ' As in GetRegs, this finds the last dealing announcement, so only holds sent
                    ' after the most recent deal are read.
                    j = InStr(i, RTB_Temp.Text, vbLf & hostname & ": Dealing your Cards..one moment please..")
                    If j > 0 Then
                        i = j + 1
                    End If
                End While
                'loop through each line and look for ESP from, this filters out people dumb enough to talk in the thread
                'look for players holds
                While i < RTB_Temp.TextLength And i > 0
                    j = InStr(i, RTB_Temp.Text, vbLf & "ESP from ")
                    If j > 0 Then
                        j = j + 1
                        k = InStr(j, RTB_Temp.Text, ": ")
                        If k < 1 Then
                            k = RTB_Temp.TextLength
                        End If
                        ' The name and message are split the same way as in GetRegs. The line feed
                        ' position becomes the start of the next search.
                        name = Mid(RTB_Temp.Text, j + 9, k - j - 9) 'pick up name if it is an in world person
                        i = InStr(k, RTB_Temp.Text, vbLf)
                        If i < 1 Then i = RTB_Temp.TextLength + 1
                        line = Mid(RTB_Temp.Text, k + 2, i - k - 2) 'pick up what they have sent
                        If line.Length = 16 Then
                            If LCase(Mid(line, 1, 7)) = "i hold " Then 'if length is 16 then it may be the first try of holds

                                Index = AvieIndex(name)
                                ' The five flags sit at positions 8, 10, 12, 14 and 16. The
                                ' separator characters between them are not checked.
                                Card1 = Mid(line, 8, 1)
                                Card2 = Mid(line, 10, 1)
                                Card3 = Mid(line, 12, 1)
                                Card4 = Mid(line, 14, 1)
                                Card5 = Mid(line, 16, 1)
                                If Index > -1 AndAlso (Card1 = "1" Or Card1 = "0") AndAlso _
                                    (Card2 = "1" Or Card2 = "0") AndAlso (Card3 = "1" Or Card3 = "0") AndAlso _
                                    (Card4 = "1" Or Card4 = "0") AndAlso (Card5 = "1" Or Card5 = "0") Then
                                    ListView1.Items(Index).SubItems(6).Text = Card1 & Card2 & Card3 & Card4 & Card5 'add the subitem
                                End If
                            End If
                        End If
                    Else
                        i = 0
                    End If
                End While
            End If
        End If

        RunBackup()

        k = 0
        ' Counts the players whose hold column is still empty. The status bar and the label both
        ' show this count.
        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).SubItems(6).Text = "" Then
                k += 1
            End If
        Next
        SBP_Left2HoldAmount.Text = k.ToString

        If k = 0 Then
            Label_lefttohold.Text = "All Holds Are In!!"
            Label_lefttohold.ForeColor = Color.Green
        Else
            Label_lefttohold.Text = "Left To Hold = " & k.ToString
            Label_lefttohold.ForeColor = DefaultForeColor
        End If
    End Function

    'checks and makes sure everyone has sent in holds then starts next round. Otherwise loops through players and esps those who haven't sent in holds
    Private Sub Button_CheckHolds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CheckHolds.Click
        Button_CheckHolds.Enabled = False
        Dim ok As Boolean = True
        Dim i As Integer
        Dim elapsed As System.TimeSpan
        ' Refreshes the hold column from chat before checking who is missing.
        GetHolds()

        CheckHoldsStart = Now
        DapiSpeak("Checking everyone has sent in their Holds", 5000)
        CheckHoldsNow = Now
        elapsed = CheckHoldsNow.Subtract(CheckHoldsStart)
        ' Each spoken message is followed by a busy-wait of interval milliseconds, measured from
        ' just before the DapiSpeak call.
        While elapsed.TotalMilliseconds < interval
            CheckHoldsNow = Now
            elapsed = CheckHoldsNow.Subtract(CheckHoldsStart)
        End While
        For i = 0 To ListView1.Items.Count - 1
            ' Every player without holds is named aloud, one at a time, and each name is followed
            ' by the same wait.
            If ListView1.Items(i).SubItems(6).Text = "" Then
                ok = False
                CheckHoldsStart = Now
                Dim name As String = ListView1.Items.Item(i).SubItems(0).Text
                DapiSpeak(name, 5000)
                CheckHoldsNow = Now
                elapsed = CheckHoldsNow.Subtract(CheckHoldsStart)
                While elapsed.TotalMilliseconds < interval
                    CheckHoldsNow = Now
                    elapsed = CheckHoldsNow.Subtract(CheckHoldsStart)
                End While
            End If
        Next
        If ok = True Then
            DapiSpeak("All Ok", 5000)
            ' Next Round is enabled only when no hold column was empty. Otherwise the button's
            ' state is left unchanged.
            Button_NextRound.Enabled = True
        Else
            DapiSpeak("Please Send in your holds now", 5000)

        End If
        Button_CheckHolds.Enabled = True
    End Sub

    'shows the current round out of the number of rounds
    Private Sub NUD_NumberOfRounds_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_NumberOfRounds.ValueChanged
        Label_RoundNumber.Text = "Round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString

    End Sub

    'TextBox to no winners reason leaves default if they don't add a message
    Private Sub TB_NoWinners_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_NoWinners.Leave
        ' Only an empty box is replaced. Any text the host typed is kept.
        If TB_NoWinners.Text = "" Then
            TB_NoWinners.Text = "Hosts Stingy Round - No winners this time"
        End If
    End Sub

    ' The host decides to over-ride the request for confirmation that all holds are in and enables the next round
    Private Sub MI_OverRideCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_OverRideCheck.Click
        ' Holds are still refreshed, so the hold column is current even though the check is
        ' skipped.
        GetHolds()
        DapiSpeak("The Host has Overridden The Check for Holds", 5000)
        Button_NextRound.Enabled = True
    End Sub

    ' Find and ESP everyone who hasn't sent in holds
    Private Sub MI_ESPNoneHolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_ESPNoneHolders.Click
        Dim i As Integer
        Dim ok As Boolean = True
        Dim elapsed As System.TimeSpan
        ' Unlike Button_CheckHolds_Click, this handler does not call GetHolds first, so it relies
        ' on the hold column from the last refresh.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).SubItems(6).Text = "" Then
                ok = False
                HoldsReminderStart = Now
                Dim Name As String = ListView1.Items.Item(i).SubItems(0).Text
                DapiESP(Name, "I have not yet received your Holds, Please send them in now", 5000)
                HoldsReminderNow = Now
                elapsed = HoldsReminderNow.Subtract(HoldsReminderStart)
                ' The wait after each ESP spaces out consecutive reminders, in the same way as the
                ' registration messages.
                While elapsed.TotalMilliseconds < interval
                    HoldsReminderNow = Now
                    elapsed = HoldsReminderNow.Subtract(HoldsReminderStart)
                End While
            End If
        Next
        If ok = True Then
            MsgBox("All Ok")
        End If
    End Sub

    ' Sub to delete the selected players score. Greyed out if either it's not the start of a round or no players name is selected
    Private Sub MI_DeletePlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_DeletePlayer.Click

        If ListView1.SelectedIndices.Count > 0 Then
            Dim Index As Integer = ListView1.SelectedIndices(0)
            Dim name As String = ListView1.Items(Index).SubItems(0).Text
            If MsgBox("Are you sure you want to Delete " & name & " ?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                ' The spoken removal text matches the phrase GetRegs searches for after a
                ' registration line, so the removed player is not re-added from earlier chat.
                ListView1.Items.RemoveAt(Index)
                DapiSpeak(name & " has been removed from the list", 5000)
                'remove name from avie index
                Index = Array.IndexOf(myarrday, name)
                If Not Index = -1 Then
                    ' Clearing the slot to Nothing frees it for reuse by GetRegs. The credit slot
                    ' is reset to 0 to match.
                    myarrday.SetValue(Nothing, Index)
                    myarrday2.SetValue(0, Index)
                End If
            End If
            ' The backup, sort and count update run whether the host answered Yes or No.
            RunBackup()
            ReSort_Points()
            SBP_PlayersAmount.Text = ListView1.Items.Count.ToString

        Else
            MsgBox("No Avie Selected")
        End If
    End Sub

    'If they haven't heard their spin this gives them a second go provided it's not the end of the round
    Private Sub MI_ReSendRolls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ReSendRolls.Click

        If ListView1.SelectedIndices.Count > 0 Then 'check an avie is selected
            Dim Index As Integer = ListView1.SelectedIndices(0)
            Dim name As String

            ' Only sub-items 1 to 3 are checked for text before all five are parsed with CInt.
            If Not ListView1.Items(Index).SubItems(1).Text = "" And Not ListView1.Items(Index).SubItems(2).Text = "" And Not ListView1.Items(Index).SubItems(3).Text = "" Then
                'make sure there is a spin to re-give !
                name = ListView1.Items(Index).SubItems(0).Text 'find the name
                Dim card1 As Integer = CInt(ListView1.Items(Index).SubItems(1).Text)
                Dim card2 As Integer = CInt(ListView1.Items(Index).SubItems(2).Text)
                Dim card3 As Integer = CInt(ListView1.Items(Index).SubItems(3).Text)
                Dim card4 As Integer = CInt(ListView1.Items(Index).SubItems(4).Text)
                Dim card5 As Integer = CInt(ListView1.Items(Index).SubItems(5).Text)
                Dim Card1text As String
                Dim Card2text As String
                Dim Card3text As String
                Dim Card4text As String
                Dim Card5text As String
                ' pad single digit numbers to two digits
                If card1 < 10 Then
                    Card1text = "0" & card1.ToString
                Else
                    Card1text = card1
                End If
                If card2 < 10 Then
                    Card2text = "0" & card2.ToString
                Else
                    Card2text = card2
                End If
                If card3 < 10 Then
                    Card3text = "0" & card3.ToString
                Else
                    Card3text = card3
                End If
                If card4 < 10 Then
                    Card4text = "0" & card4.ToString
                Else
                    Card4text = card4
                End If
                If card5 < 10 Then
                    Card5text = "0" & card5.ToString
                Else
                    Card5text = card5
                End If
                ' Index is reused here to find the player's credit slot in myarrday2 by name. From
                ' this point it is no longer the ListView row.
                Index = Array.IndexOf(myarrday, name)
                Dim score As Integer = CInt(myarrday2.GetValue(Index))
                Dim response As String
                ' The Next Round button's caption tells which deal is current. "2nd Spin" means
                ' the first deal was sent, and "Next Round" means the final deal was sent.
                If Button_NextRound.Text = "2nd Spin" Then
                    ' For example, cards 7, 42, 3, 15, 30 with a score of 80 give
                    ' "FIRST:xxx07xxx42xxx03xxx15xxx30:xx80x".
                    response = "FIRST:xxx" & Card1text & "xxx" & Card2text & "xxx" & Card3text & "xxx" & _
                    Card4text & "xxx" & Card5text & ":xx" & score.ToString & "x"
                    DapiESP(name, response, 5000)
                ElseIf Button_NextRound.Text = "Next Round" Then

                    response = "FINAL:xxx" & Card1text & "xxx" & Card2text & "xxx" & Card3text & "xxx" & _
                    Card4text & "xxx" & Card5text & ":xx" & score.ToString & "x"
                    DapiESP(name, response, 5000)
                Else
                    MsgBox("No Spin Data to Say")
                End If

            Else
                MsgBox("Error, You must be in the middle of a round")
            End If 'moment to early on in round
        Else
            MsgBox("No Avie Selected")

        End If
    End Sub

    'Requests Holds from the selected player if not sent in
    Private Sub MI_ESPReqHolds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ESPReqHolds.Click

        If ListView1.SelectedIndices.Count > 0 Then
            ' Holds are refreshed first, so a player whose holds just arrived is not sent a
            ' reminder.
            GetHolds()
            Dim Index As Integer = ListView1.SelectedIndices(0)
            If ListView1.Items(Index).SubItems(6).Text = "" Then
                Dim Name As String = ListView1.Items.Item(Index).SubItems(0).Text
                DapiESP(Name, "I have not yet received your Holds, Please send them in now", 5000)
            Else
                MsgBox("Holds already received")
            End If
        Else
            MsgBox("No Avie Selected")
        End If

    End Sub

    ' Says either the 1st or last spin of the selected player
    Private Sub MI_SayPlayerSpins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_SayPlayerSpins.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim Index As Integer = ListView1.SelectedIndices(0)
            Dim line As String
            ' Chooses the first-deal or last-deal wording from the Next Round button caption, as
            ' MI_ReSendRolls does. Each of sub-items 1 to 5 is passed through Returnitem to build
            ' the spoken line.
            If Button_NextRound.Text = "2nd Spin" Then
                line = ListView1.Items(Index).SubItems(0).Text & "'s 1st Deal was - " + _
                Returnitem(CInt(ListView1.Items(Index).SubItems(1).Text)) + ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(2).Text)) + _
                ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(3).Text)) + ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(4).Text)) + _
                ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(5).Text))
                DapiSpeak(line, 5000)


            ElseIf Button_NextRound.Text = "Next Round" Then

                line = ListView1.Items(Index).SubItems(0).Text & "'s Last Deal was - " + _
                Returnitem(CInt(ListView1.Items(Index).SubItems(1).Text)) + ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(2).Text)) + _
                ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(3).Text)) + ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(4).Text)) + _
                ", " + Returnitem(CInt(ListView1.Items(Index).SubItems(5).Text))
                DapiSpeak(line, 5000)
            Else
                ' With no row selected, this handler does nothing, unlike the other menu handlers,
                ' which show a message.
                MsgBox("No Spin Data to Say")
            End If
        End If

    End Sub

End Class
