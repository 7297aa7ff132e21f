' Runs each round of a five-card draw game through three presses of Button_NextRound, using its
' caption as the state: "Next Round" starts a round and clears the table, "1st Spin" deals five
' cards to every row of ListView1 (at once or after a countdown), and "2nd Spin" replaces the
' cards not held and pays winning hands. Each row of ListView1 holds a user ID in column 0, cards
' in columns 1 to 5, a hold mask in column 6 and the hand name in column 7. Credits live in the
' parallel arrays myarrday and myarrday2, and each round's winners in myarround and myarround2.
' Messages are paced by busy-wait loops that block the UI thread until interval or ESPinterval
' milliseconds have passed since a stored start time.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start and current timestamps for the pacing loops; each loop stores a start time, then polls
    ''' Now() into the matching ...Now field until the elapsed TimeSpan reaches the required gap.
    ''' </summary>
    Private SecondSpinStart As DateTime
    Private HoldsReminderStart As DateTime
    Private ClosedRegsNow As DateTime
    Private FirstSpinNow As DateTime
    Private SecondSpinNow As DateTime

    ''' <summary>
    ''' Dispatches on the button caption, which the round methods rewrite after each step, so
    ''' changing a caption string in one place and not the other breaks the cycle. The form is
    ''' disabled first so no second click lands while a step runs; each branch re-enables it, except
    ''' the countdown path, where the form stays disabled until CountdownTimer reaches FirstSpin,
    ''' which re-enables it at its end.
    ''' </summary>
    Private Sub Button_NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NextRound.Click

        Me.Enabled = False
        ListView1.SelectedItems.Clear()

        ' StartNextRound finishes before returning, so the form can be re-enabled right after it.
        If Button_NextRound.Text = "Next Round" Then

            StartNextRound()
            Me.Enabled = True

        Else

            If Button_NextRound.Text = "1st Spin" Then

                ' The deal starts at once when NUD_Countdown is 0, or when registrations are
                ' closed for this round (RoundNumber past NUD_CloseAtRound, where a
                ' NUD_CloseAtRound of 0 means never closed).
                If NUD_Countdown.Value = 0 Then
                    FirstSpin()
                ElseIf RoundNumber > NUD_CloseAtRound.Value And NUD_CloseAtRound.Value > 0 Then
                    FirstSpin()
                Else
                    ' Otherwise the countdown is announced, and CountdownTimer_Tick counts
                    ' CountDownTimeLeft down and calls FirstSpin when it reaches zero.
                    DapiSpeak(" ** Dealing Cards in " & NUD_Countdown.Value.ToString & " ** ", 5000)
                    CountDownTimeLeft = NUD_Countdown.Value
                    CountdownTimer.Enabled = True
                End If

            Else

                If Button_NextRound.Text = "2nd Spin" Then
                    SecondSpin()
                    Me.Enabled = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Advances RoundNumber and either asks for registrations or, once past NUD_CloseAtRound,
    ''' announces that they are closed; it then resets the controls for the deal step and clears the
    ''' previous round's cards, holds, hand names and winner arrays. Example: with NUD_CloseAtRound
    ''' 3, rounds 1 to 3 call AskForRegs(True) and round 4 onward take the closed path; FirstSpin
    ''' uses the opposite test to decide whether to call GetRegs.
    ''' </summary>
    Private Function StartNextRound()

        Dim count As Integer
        RoundNumber = RoundNumber + 1

        Dim ts As TimeSpan

        If RoundNumber > NUD_CloseAtRound.Value And NUD_CloseAtRound.Value > 0 Then

            ClosedRegsStart = Now()
            DapiSpeak("Starting round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString, 5000)
            ClosedRegsNow = Now()
            ts = ClosedRegsNow.Subtract(ClosedRegsStart)
            ' Blocks the UI thread until interval ms have passed since ClosedRegsStart, to space out
            ' chat messages.
            Do While ts.TotalMilliseconds < interval
                ClosedRegsNow = Now()
                ts = ClosedRegsNow.Subtract(ClosedRegsStart)
            Loop
            DapiSpeak("Sorry regs are closed for the Hour", 5000)

        Else

            AskForRegs(True)

        End If

        ' Caption "1st Spin" makes the next click in Button_NextRound_Click take the deal path;
        ' the hold buttons and menu items stay off until FirstSpin has dealt.
        Button_NextRound.Text = "1st Spin"
        Button_GetRegs.Text = "Get Regs"
        Button_UpdateHolds.Enabled = False
        Button_CheckHolds.Enabled = False
        Button_AllGood.Enabled = False
        MI_ESPSpinText.Enabled = False
        MI_ESPReqHolds.Enabled = False
        MI_ReSendRolls.Enabled = False
        MI_SayPlayerSpins.Enabled = False
        MI_ReSendALL.Enabled = False



        Button_GetRegs.Enabled = True
        Label_RoundNumber.Text = "Round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString

        ' Columns 1 to 7 hold the five cards, the hold mask and the hand name; column 0, the user
        ' ID, is left, so rows carry over into the next round.
        For count = 0 To ListView1.Items.Count - 1
            ListView1.Items(count).SubItems(1).Text = ""
            ListView1.Items(count).SubItems(2).Text = ""
            ListView1.Items(count).SubItems(3).Text = ""
            ListView1.Items(count).SubItems(4).Text = ""
            ListView1.Items(count).SubItems(5).Text = ""
            ListView1.Items(count).SubItems(6).Text = ""
            ListView1.Items(count).SubItems(7).Text = ""
        Next count

        ' SecondSpin fills these winner arrays from the first Nothing slot, so clearing them makes
        ' the next round start again from index 0.
        Array.Clear(myarround, 0, myarround.Length)
        Array.Clear(myarround2, 0, myarround2.Length)


        ReSort_Points()
        RunBackup()
        Label_lefttohold.Text = "Left To Hold = N/A"
        Label_lefttohold.ForeColor = Control.DefaultForeColor
        Label_GoodHands.Text = "Good Hands = " & "0"
        SBP_GoodHandsAmount.Text = "0"

    End Function


    ''' <summary>
    ''' Fires once per timer interval while a countdown runs. The timer is switched off first and
    ''' only switched back on when time remains, so the tick that reaches zero leaves it off before
    ''' FirstSpin runs. Example: starting from 12, ticks leave 11, 10 (announced), 9 to 6, then 5 to
    ''' 1 (each announced), and the tick that reaches 0 deals.
    ''' </summary>
    Private Sub CountdownTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountdownTimer.Tick

        CountdownTimer.Enabled = False

        CountDownTimeLeft = CountDownTimeLeft - 1

        If CountDownTimeLeft < 1 Then

            FirstSpin()

        Else

            ' Announces only at 30, 10 and the last five values.
            If CountDownTimeLeft < 6 Or CountDownTimeLeft = 10 Or CountDownTimeLeft = 30 Then
                DapiSpeak(" ** " & CountDownTimeLeft.ToString & " ** ", 5000)
            End If

            CountdownTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Deals five distinct cards to every row, charges the activation cost, labels hands that
    ''' already score, then sends each user their cards and credit. The work runs in three passes:
    ''' the payout announcement, the deal-and-score loop over ListView1, and a paced per-user
    ''' message loop; the form is re-enabled only at the end.
    ''' </summary>
    Private Function FirstSpin()

        ' Registrations are collected only while the round is open, the reverse of the closed test
        ' in StartNextRound.
        If RoundNumber <= NUD_CloseAtRound.Value Or NUD_CloseAtRound.Value = 0 Then
            GetRegs()
        End If

        Dim DayIndex As Integer

        Dim UserID As String
        ' Lower bound for card draws. Random.Next(AdjustedChance, 53) returns AdjustedChance to
        ' 52, and every negative draw is clamped to 0, so 0 gets more weight as the setting grows.
        ' Example: a setting of 3 gives AdjustedChance -2, draws from -2 to 52 (55 values), and
        ' -2, -1 and 0 all become 0, about 3 in 55 per draw; a setting of 0 gives 1, so no 0 cards
        ' are dealt.
        Dim AdjustedChance As Integer = 1 - NUD_ChanceOfJoker.Value

        ' Number of hands that already score after the deal, shown as Good Hands.
        Dim count As Integer = 0
        Dim total As Integer

        Dim Credit As Integer
        Dim deal As Integer
        Dim Slot As Integer

        Dim loopcount As Integer
        Dim loopcount2 As Integer

        Dim Card1 As Integer
        Dim Card2 As Integer
        Dim Card3 As Integer
        Dim Card4 As Integer
        Dim Card5 As Integer

        Dim Card1Text As String
        Dim Card2Text As String
        Dim Card3Text As String
        Dim Card4Text As String
        Dim Card5Text As String

        Dim Mydealarray(4) As Integer

        Dim ts As TimeSpan

        FirstSpinStart = Now()


        Dim myString As String
        ' The line lists PayOuts(10) only when NUD_ChanceOfJoker is above 0, then PayOuts(0) to
        ' PayOuts(8), then PayOuts(9) only when it is above 0, and the activation cost last, each
        ' separated by a colon. Example: with no jokers, PayOuts(9) at 0 and a cost of 2, it reads
        ' "Payouts:", nine values each followed by a colon, then "2".
        myString = "Payouts:"

        If NUD_ChanceOfJoker.Value > 0 Then
            myString = myString & PayOuts(10).Value.ToString & ":"
        End If

        For Slot = 0 To 8
            myString = myString & PayOuts(Slot).Value.ToString & ":"
        Next Slot

        If PayOuts(9).Value > 0 Then
            myString = myString & PayOuts(9).Value.ToString & ":"
        End If

        myString = myString & NUD_ActivationCost.Value.ToString

        DapiSpeak(myString, 5000)

        ' FirstSpinStart is taken before the speak call, so interval is the minimum gap between the
        ' starts of two messages.
        FirstSpinNow = Now()
        ts = FirstSpinNow.Subtract(FirstSpinStart)
        Do While ts.TotalMilliseconds < interval
            FirstSpinNow = Now()
            ts = FirstSpinNow.Subtract(FirstSpinStart)
        Loop

        ' Restarted before the deal notice, so the wait after the deal loop is measured from this
        ' message.
        FirstSpinStart = Now()

        DapiSpeak("Dealing your Cards..one moment please..", 5000)

        ' First pass: debit credits and deal. A user already in myarrday pays NUD_ActivationCost;
        ' a new user is given the starting credit minus the cost of every round so far, this one
        ' included. Example: start credit 100, cost 2, joining in round 3 gives 100 - 2 * 3 = 94.
        For loopcount = 0 To ListView1.Items.Count - 1

            UserID = ListView1.Items(loopcount).SubItems(0).Text
            DayIndex = Array.IndexOf(myarrday, UserID)

            If DayIndex > -1 Then
                Credit = CInt(myarrday2.GetValue(DayIndex))
                Credit = Credit - NUD_ActivationCost.Value
                myarrday2.SetValue(Credit, DayIndex)
            Else
                ' Array.IndexOf with Nothing finds the first free slot. When the array is full,
                ' ReDim Preserve to an upper bound of Length + 5 adds six slots to both parallel
                ' arrays, keeping their indexes aligned.
                Slot = Array.IndexOf(myarrday, Nothing)
                If Slot = -1 Then
                    ReDim Preserve myarrday(myarrday.Length + 5)
                    ReDim Preserve myarrday2(myarrday2.Length + 5)
                    Slot = Array.IndexOf(myarrday, Nothing)
                End If
                Credit = NUD_StartCredit.Value - (NUD_ActivationCost.Value * RoundNumber)
                myarrday.SetValue(UserID, Slot)
                myarrday2.SetValue(Credit, Slot)
            End If


            ' LB_Temp serves as the set of cards already in this hand; a draw that is already
            ' present is redrawn, so the five cards differ, and at most one 0 appears because a
            ' second 0 counts as a duplicate.
            LB_Temp.Items.Clear()

            For loopcount2 = 1 To 5

                deal = randObj.Next(AdjustedChance, 53)


                If deal < 0 Then
                    deal = 0
                End If

                While LB_Temp.Items.IndexOf(deal) > -1
                    deal = randObj.Next(AdjustedChance, 53)
                    If deal < 0 Then
                        deal = 0
                    End If
                End While

                LB_Temp.Items.Add(deal)
                ' Cards are written straight into columns 1 to 5 and read back below with CInt.
                ListView1.Items(loopcount).SubItems(loopcount2).Text = deal.ToString

            Next loopcount2

            Card1 = CInt(ListView1.Items(loopcount).SubItems(1).Text)
            Card2 = CInt(ListView1.Items(loopcount).SubItems(2).Text)
            Card3 = CInt(ListView1.Items(loopcount).SubItems(3).Text)
            Card4 = CInt(ListView1.Items(loopcount).SubItems(4).Text)
            Card5 = CInt(ListView1.Items(loopcount).SubItems(5).Text)

            total = 0


            Mydealarray(0) = Card1
            Mydealarray(1) = Card2
            Mydealarray(2) = Card3
            Mydealarray(3) = Card4
            Mydealarray(4) = Card5
            ' FiveOfaKind depends on this ascending order: a 0 lands at index 0 and the other four
            ' cards follow in rising order.
            Array.Sort(Mydealarray)

            ' The chain tests hands from highest to lowest and stops at the first match, so each
            ' hand gets one label, its best rank; SecondSpin uses the same order. A low pair
            ' counts as good only when NUD_Winnings9 is above 0.
            If FiveOfaKind(Mydealarray) = True Then
                count = count + 1
                ListView1.Items(loopcount).SubItems(7).Text = "5 of a Kind"

            Else

                If ScoreRoyalFlush(Mydealarray) = True Then
                    count = count + 1
                    ListView1.Items(loopcount).SubItems(7).Text = "Royal Flush"

                Else

                    If ScoreStraightFlush(Mydealarray) = True Then
                        count = count + 1
                        ListView1.Items(loopcount).SubItems(7).Text = "Straight Flush"

                    Else

                        If ScoreFourofaKind(Mydealarray) = True Then
                            count = count + 1
                            ListView1.Items(loopcount).SubItems(7).Text = "4 of a Kind"

                        Else

                            If ScoreFullHouse(Mydealarray) = True Then
                                count = count + 1
                                ListView1.Items(loopcount).SubItems(7).Text = "Full House"

                            Else

                                If ScoreFlush(Mydealarray) = True Then
                                    count = count + 1
                                    ListView1.Items(loopcount).SubItems(7).Text = "Flush"

                                Else

                                    If ScoreStraight(Mydealarray) = True Then
                                        count = count + 1
                                        ListView1.Items(loopcount).SubItems(7).Text = "Straight"

                                    Else

                                        If ScoreThreeofaKind(Mydealarray) = True Then
                                            count = count + 1
                                            ListView1.Items(loopcount).SubItems(7).Text = "3 of a Kind"

                                        Else

                                            If ScoreTwoPairs(Mydealarray) = True Then
                                                count = count + 1
                                                ListView1.Items(loopcount).SubItems(7).Text = "Two Pairs"

                                            Else

                                                If ScoreRoyalPair(Mydealarray) = True Then
                                                    count = count + 1
                                                    ListView1.Items(loopcount).SubItems(7).Text = "Royal Pair"

                                                Else

                                                    If ScoreAnyPair(Mydealarray) = True Then

                                                        If NUD_Winnings9.Value > 0 Then
                                                            count = count + 1
                                                            ListView1.Items(loopcount).SubItems(7).Text = "Low Pair"
                                                        Else
                                                            ListView1.Items(loopcount).SubItems(7).Text = ""
                                                        End If

                                                    Else

                                                        ListView1.Items(loopcount).SubItems(7).Text = ""
                                                    End If

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next loopcount

        ' Captions switch to the holds step; the next Button_NextRound click runs SecondSpin.
        Button_GetRegs.Text = "Get Holds"
        Button_NextRound.Text = "2nd Spin"

        RunBackup()
        ReSort_Points()

        ' Waits until interval has passed since the deal notice before the per-user messages
        ' start.
        FirstSpinNow = Now()
        ts = FirstSpinNow.Subtract(FirstSpinStart)
        Do While ts.TotalMilliseconds < interval
            FirstSpinNow = Now()
            ts = FirstSpinNow.Subtract(FirstSpinStart)
        Loop

        ' Second pass: one message per user, each spaced ESPinterval ms from the start of the
        ' previous one because FirstSpinStart is reset at the top of each iteration. The lookup in
        ' myarrday finds every row's ID, since the first pass added any that were missing.
        For loopcount = 0 To ListView1.Items.Count - 1

            FirstSpinStart = Now()

            UserID = ListView1.Items(loopcount).SubItems(0).Text
            Card1 = CInt(ListView1.Items(loopcount).SubItems(1).Text)
            Card2 = CInt(ListView1.Items(loopcount).SubItems(2).Text)
            Card3 = CInt(ListView1.Items(loopcount).SubItems(3).Text)
            Card4 = CInt(ListView1.Items(loopcount).SubItems(4).Text)
            Card5 = CInt(ListView1.Items(loopcount).SubItems(5).Text)

            ' Cards below 10 get a leading zero so every card is two digits, as cards never exceed
            ' 52. Example: cards 7, 13, 25, 40, 52 with credit 94 produce
            ' FIRST:xxx07xxx13xxx25xxx40xxx52:xx94x.
            If Card1 < 10 Then
                Card1Text = "0" & Card1.ToString
            Else
                Card1Text = Card1
            End If

            If Card2 < 10 Then
                Card2Text = "0" & Card2.ToString
            Else
                Card2Text = Card2
            End If

            If Card3 < 10 Then
                Card3Text = "0" & Card3.ToString
            Else
                Card3Text = Card3
            End If

            If Card4 < 10 Then
                Card4Text = "0" & Card4.ToString
            Else
                Card4Text = Card4
            End If

            If Card5 < 10 Then
                Card5Text = "0" & Card5.ToString
            Else
                Card5Text = Card5
            End If

            Slot = Array.IndexOf(myarrday, UserID)
            Credit = CInt(myarrday2.GetValue(Slot))

            DapiESP(UserID, "FIRST:xxx" & Card1Text & "xxx" & Card2Text & "xxx" & Card3Text & "xxx" & Card4Text & "xxx" & Card5Text & ":xx" & Credit.ToString & "x", 5000)

            FirstSpinNow = Now()
            ts = FirstSpinNow.Subtract(FirstSpinStart)
            Do While ts.TotalMilliseconds < ESPinterval
                FirstSpinNow = Now()
                ts = FirstSpinNow.Subtract(FirstSpinStart)
            Loop

        Next

        DapiSpeak(" ** Deal your cards now ** ", 5000)


        ' Enables the hold controls for the holds step and re-enables the form, which the click
        ' handler left disabled.
        Button_NextRound.Enabled = False
        SBP_Left2HoldAmount.Text = ListView1.Items.Count.ToString
        Label_lefttohold.Text = "Left To Hold = " & ListView1.Items.Count.ToString
        Label_lefttohold.ForeColor = Control.DefaultForeColor
        SBP_GoodHandsAmount.Text = count.ToString
        Label_GoodHands.Text = "Good Hands = " & count.ToString
        Button_UpdateHolds.Enabled = True
        Button_CheckHolds.Enabled = True
        Button_AllGood.Enabled = True
        MI_ESPSpinText.Enabled = True
        MI_ReSendRolls.Enabled = True
        MI_ESPReqHolds.Enabled = True
        MI_SayPlayerSpins.Enabled = True
        MI_ReSendALL.Enabled = True
        Me.Enabled = True

    End Function

    ''' <summary>
    ''' Replaces every card whose hold flag is not set, scores the final hand against the
    ''' NUD_Winnings values, records winners in myarround and myarround2, then sends each user their
    ''' final cards and credit. Column 6 holds a five-character mask read left to right, one
    ''' character per card column.
    ''' </summary>
    Private Function SecondSpin()

        Dim AdjustedChance As Integer = 1 - NUD_ChanceOfJoker.Value

        Dim count As Integer = 0

        Dim ts As TimeSpan
        Dim Slot As Integer
        Dim loopcount As Integer
        Dim loopcount2 As Integer

        SecondSpinStart = Now()

        DapiSpeak(" ** Dealing Last Cards ** ", 5000)

        For loopcount = 0 To ListView1.Items.Count - 1

            Dim myholds As String = ListView1.Items(loopcount).SubItems(6).Text
            Dim thecard As String

            ' A missing or short mask is treated as no holds, so all five cards are redrawn; only
            ' the first five characters of a longer mask are read.
            If myholds = "" Then
                myholds = "00000"
            ElseIf myholds.Length < 5 Then
                myholds = "00000"
            End If

            ' A full hold draws nothing, so LB_Temp is not rebuilt. Otherwise it is loaded with
            ' all five current cards, held and discarded alike, so a replacement never repeats any
            ' card from the first deal.
            If myholds = "11111" Then
                '
            Else
                LB_Temp.Items.Clear()
                LB_Temp.Items.Add(CInt(ListView1.Items(loopcount).SubItems(1).Text))
                LB_Temp.Items.Add(CInt(ListView1.Items(loopcount).SubItems(2).Text))
                LB_Temp.Items.Add(CInt(ListView1.Items(loopcount).SubItems(3).Text))
                LB_Temp.Items.Add(CInt(ListView1.Items(loopcount).SubItems(4).Text))
                LB_Temp.Items.Add(CInt(ListView1.Items(loopcount).SubItems(5).Text))
            End If

            For loopcount2 = 1 To 5
                thecard = Mid(myholds, loopcount2, 1)
                ' Only the character "0" replaces a card; any other character keeps it. Example:
                ' mask 10100 keeps columns 1 and 3 and redraws 2, 4 and 5. Replacements use the
                ' same clamped draw and duplicate check as FirstSpin.
                If thecard = "0" Then
                    Dim newcard As Integer = randObj.Next(AdjustedChance, 53)

                    If newcard < 0 Then
                        newcard = 0
                    End If

                    While LB_Temp.Items.IndexOf(newcard) > -1
                        newcard = randObj.Next(AdjustedChance, 53)
                        If newcard < 0 Then
                            newcard = 0
                        End If
                    End While

                    LB_Temp.Items.Add(newcard)

                    ListView1.Items(loopcount).SubItems(loopcount2).Text = newcard.ToString

                End If

            Next


            Dim Card1 As Integer = CInt(ListView1.Items(loopcount).SubItems(1).Text)
            Dim Card2 As Integer = CInt(ListView1.Items(loopcount).SubItems(2).Text)
            Dim Card3 As Integer = CInt(ListView1.Items(loopcount).SubItems(3).Text)
            Dim Card4 As Integer = CInt(ListView1.Items(loopcount).SubItems(4).Text)
            Dim Card5 As Integer = CInt(ListView1.Items(loopcount).SubItems(5).Text)
            Dim total As Integer = 0


            Dim Mydealarray(4) As Integer

            Mydealarray.SetValue(Card1, 0)
            Mydealarray.SetValue(Card2, 1)
            Mydealarray.SetValue(Card3, 2)
            Mydealarray.SetValue(Card4, 3)
            Mydealarray.SetValue(Card5, 4)
            Array.Sort(Mydealarray)

            ' Same ranking order as FirstSpin, but each match sets total to its prize:
            ' NUD_Winnings10 for five of a kind, NUD_Winnings0 to NUD_Winnings8 for royal flush
            ' down to royal pair, and NUD_Winnings9 for a low pair only when it is above 0.
            If FiveOfaKind(Mydealarray) = True Then
                total = NUD_Winnings10.Value
                ListView1.Items(loopcount).SubItems(7).Text = "5 of a Kind"
            Else

                If ScoreRoyalFlush(Mydealarray) = True Then
                    total = NUD_Winnings0.Value
                    ListView1.Items(loopcount).SubItems(7).Text = "Royal Flush"
                Else

                    If ScoreStraightFlush(Mydealarray) = True Then
                        total = NUD_Winnings1.Value
                        ListView1.Items(loopcount).SubItems(7).Text = "Straight Flush"
                    Else

                        If ScoreFourofaKind(Mydealarray) = True Then
                            total = NUD_Winnings2.Value
                            ListView1.Items(loopcount).SubItems(7).Text = "4 of a Kind"
                        Else

                            If ScoreFullHouse(Mydealarray) = True Then
                                total = NUD_Winnings3.Value
                                ListView1.Items(loopcount).SubItems(7).Text = "Full House"
                            Else

                                If ScoreFlush(Mydealarray) = True Then
                                    total = NUD_Winnings4.Value
                                    ListView1.Items(loopcount).SubItems(7).Text = "Flush"
                                Else

                                    If ScoreStraight(Mydealarray) = True Then
                                        total = NUD_Winnings5.Value
                                        ListView1.Items(loopcount).SubItems(7).Text = "Straight"
                                    Else

                                        If ScoreThreeofaKind(Mydealarray) = True Then
                                            total = NUD_Winnings6.Value
                                            ListView1.Items(loopcount).SubItems(7).Text = "3 of a Kind"
                                        Else

                                            If ScoreTwoPairs(Mydealarray) = True Then
                                                total = NUD_Winnings7.Value
                                                ListView1.Items(loopcount).SubItems(7).Text = "Two Pairs"
                                            Else

                                                If ScoreRoyalPair(Mydealarray) = True Then
                                                    total = NUD_Winnings8.Value
                                                    ListView1.Items(loopcount).SubItems(7).Text = "Royal Pair"
                                                Else

                                                    If ScoreAnyPair(Mydealarray) = True Then

                                                        If NUD_Winnings9.Value > 0 Then
                                                            ListView1.Items(loopcount).SubItems(7).Text = "Low Pair"
                                                            total = NUD_Winnings9.Value
                                                        End If

                                                    Else
                                                        total = 0

                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Only paying hands are recorded: the user ID and amount go into the same slot of
            ' myarround and myarround2, grown by six slots when full. A hand with total 0 has its
            ' label cleared here, which covers a low pair when NUD_Winnings9 is 0, since that
            ' branch leaves column 7 as the first spin set it.
            If total > 0 Then
                count = count + 1

                Slot = Array.IndexOf(myarround, Nothing)
                If Slot = -1 Then
                    ReDim Preserve myarround(myarround.Length + 5)
                    ReDim Preserve myarround2(myarround2.Length + 5)
                    Slot = Array.IndexOf(myarround, Nothing)
                End If

                myarround.SetValue(ListView1.Items(loopcount).SubItems(0).Text, Slot)
                myarround2.SetValue(total, Slot)
            Else
                ListView1.Items(loopcount).SubItems(7).Text = ""

            End If

        Next


        ' The caption returns to "Next Round", so the next click starts a new round. The backup,
        ' roundtoday2 and ReSort_Points run before the final messages, so the credit read below is
        ' whatever myarrday2 holds after them.
        Button_NextRound.Text = "Next Round"
        RunBackup()

        roundtoday2()
        ReSort_Points()

        ' Waits out interval from the "Dealing Last Cards" notice before messaging users.
        SecondSpinNow = Now()
        ts = SecondSpinNow.Subtract(SecondSpinStart)
        Do While ts.TotalMilliseconds < interval
            SecondSpinNow = Now()
            ts = SecondSpinNow.Subtract(SecondSpinStart)
        Loop




        ' Same paced per-user loop as in FirstSpin, with the FINAL: prefix in place of FIRST:.
        For loopcount = 0 To ListView1.Items.Count - 1

            SecondSpinStart = Now()

            Dim UserID As String = ListView1.Items(loopcount).SubItems(0).Text
            Dim Card1 As Integer = CInt(ListView1.Items(loopcount).SubItems(1).Text)
            Dim Card2 As Integer = CInt(ListView1.Items(loopcount).SubItems(2).Text)
            Dim Card3 As Integer = CInt(ListView1.Items(loopcount).SubItems(3).Text)
            Dim Card4 As Integer = CInt(ListView1.Items(loopcount).SubItems(4).Text)
            Dim Card5 As Integer = CInt(ListView1.Items(loopcount).SubItems(5).Text)
            Dim Card1Text As String
            Dim Card2Text As String
            Dim Card3Text As String
            Dim Card4Text As String
            Dim Card5Text As String

            If Card1 < 10 Then
                Card1Text = "0" & Card1.ToString
            Else
                Card1Text = Card1
            End If

            If Card2 < 10 Then
                Card2Text = "0" & Card2.ToString
            Else
                Card2Text = Card2
            End If

            If Card3 < 10 Then
                Card3Text = "0" & Card3.ToString
            Else
                Card3Text = Card3
            End If

            If Card4 < 10 Then
                Card4Text = "0" & Card4.ToString
            Else
                Card4Text = Card4
            End If

            If Card5 < 10 Then
                Card5Text = "0" & Card5.ToString
            Else
                Card5Text = Card5
            End If

            Slot = Array.IndexOf(myarrday, UserID)
            Dim Credit As Integer = CInt(myarrday2.GetValue(Slot))

            DapiESP(UserID, "FINAL:xxx" & Card1Text & "xxx" & Card2Text & "xxx" & Card3Text & "xxx" & Card4Text & "xxx" & Card5Text & ":xx" & Credit.ToString & "x", 5000)

            SecondSpinNow = Now()
            ts = SecondSpinNow.Subtract(SecondSpinStart)
            Do While ts.TotalMilliseconds < ESPinterval
                SecondSpinNow = Now()
                ts = SecondSpinNow.Subtract(SecondSpinStart)
            Loop

        Next

        DapiSpeak(" ** Redeal your cards now ** ", 5000)

        ' The form itself is re-enabled by Button_NextRound_Click after this returns.
        Button_GetRegs.Enabled = False
        Button_UpdateHolds.Enabled = False
        Button_CheckHolds.Enabled = False

        MI_ESPReqHolds.Enabled = False

        SBP_GoodHandsAmount.Text = count.ToString
        Label_lefttohold.Text = "Left To Hold = N/A"
        Label_lefttohold.ForeColor = Control.DefaultForeColor
        Label_GoodHands.Text = "Good Hands = " & count.ToString

    End Function

    ''' <summary>
    ''' True when the sorted hand holds a 0 and the other four values rise in steps of exactly 13.
    ''' It expects the array sorted ascending, as both spins pass it, so the 0 sits at index 0 and
    ''' indexes 1 to 4 hold the other cards; index 0 itself is never compared. Example: {0, 5, 18,
    ''' 31, 44} passes since 18 = 5 + 13, 31 = 18 + 13 and 44 = 31 + 13; {0, 5, 18, 31, 45} fails at
    ''' the last step.
    ''' </summary>
    Private Function FiveOfaKind(ByVal DealArray As Integer()) As Boolean

        Dim TestNumbers As Integer = Array.IndexOf(DealArray, 0)

        If TestNumbers > -1 Then

            If DealArray.GetValue(2) = DealArray.GetValue(1) + 13 Then
                If DealArray.GetValue(3) = DealArray.GetValue(2) + 13 Then
                    If DealArray.GetValue(4) = DealArray.GetValue(3) + 13 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
