' Tracks each player's reel holds and makes spoken round announcements for a slots host, using
' ListView1 rows that keep a player name in column 0, five reel card numbers in columns 1 to 5 and
' a five-character hold string in column 6. Selecting a row loads its reels and holds into five
' reel labels, where a held reel shows inverted default colours. Clicking a label toggles its
' colours, and the update button reads them back into the hold string, announces it, recounts
' pending holds and writes a backup. Announcements go through DapiSpeak, and busy-wait loops on
' the shared interval space them out.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current table and round state to PokerSlotsHost.hbu under recoverpath. Each row
    ''' becomes one line with columns 1 onward comma-separated and the name from column 0 last, so a
    ''' row "Bob",3,14,0,27,5,"10100" is written as "3,14,0,27,5,10100,Bob". A marker line and three
    ''' key/value lines for the round number and the two button captions follow the rows. Any reader
    ''' of this file must expect that layout.
    ''' </summary>
    Private Function RunBackup()
        RTB_FileTemp.Clear()
        Dim i As Integer
        Dim x As Integer
        For i = 0 To ListView1.Items.Count - 1
            For x = 1 To ListView1.Columns.Count - 1
                RTB_FileTemp.AppendText(ListView1.Items.Item(i).SubItems(x).Text & ",")
            Next x
            RTB_FileTemp.AppendText(ListView1.Items.Item(i).SubItems(0).Text & vbLf)
        Next i

        RTB_FileTemp.AppendText(" *** END OF LISTVIEW *** " & vbLf)
        RTB_FileTemp.AppendText("Round Number = " & RoundNumber.ToString & vbLf)
        RTB_FileTemp.AppendText("GetRegs = " & Button_GetRegs.Text & vbLf)
        RTB_FileTemp.AppendText("NextRound = " & Button_NextRound.Text & vbLf)
        ' The file is overwritten on every call, so it only ever holds the latest state.
        RTB_FileTemp.SaveFile(recoverpath & "\PokerSlotsHost.hbu", RichTextBoxStreamType.PlainText)

    End Function

    ''' <summary>
    ''' Returns the index of the first row whose name column exactly matches Avie, or -1 when none
    ''' does. The match is case-sensitive and compares the whole string.
    ''' </summary>
    Private Function AvieIndex(ByVal Avie As String)
        Dim i As Integer
        Dim ReturnVal As Integer
        ReturnVal = -1
        For i = 0 To ListView1.Items.Count - 1
            ' Setting i to Count ends the For loop after this pass. This keeps the first match
            ' when the same name appears more than once.
            If ListView1.Items.Item(i).Text = Avie Then
                ' Get the item index.
                ReturnVal = i
                ' We found it, so get out.
                i = ListView1.Items.Count
            End If
        Next i
        Return ReturnVal
    End Function

    '********************
    ' Pay Out Odds Stuff
    '********************
    Private Sub Button_oddsExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_oddsExit.Click
        ' Saves the payout and odds settings to the fixed recovery file before the panel is
        ' hidden, so any edits made there are kept on every exit.
        SaveSettings(recoverpath & "\PokerSlotsHost.sof")
        GB_PayOutOdds.SendToBack()
        GB_PayOutOdds.Enabled = False
        GB_PayOutOdds.Visible = False
        If MI_ViewBasic.Checked = True Then
            BasicDisplay()
        End If

        ' Uses the singular caption for 1 or less, so a value of 1 gives "List Top Player" and a
        ' value of 5 gives "List Top 5 Players".
        If NUD_ListTopPlayers.Value > 1 Then
            MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
        Else
            MI_ListTopPlayers.Text = "List Top Player"
        End If
    End Sub

    '********************
    ' Manualholds Stuff
    '********************
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Save the selected ListViewItem somewhere so that the update hold button knows
        ' Which avie's holds to update
        If ListView1.SelectedIndices.Count > 0 Then
            DisplayHolds()
        Else
            ' With nothing selected, the name box, reel captions and colours return to defaults.
            ' This stops a later hold update from pointing at a row that is no longer selected.
            TB_ManualHoldsAvie.Clear()
            Label_Reel1.Text = ""
            Label_Reel2.Text = ""
            Label_Reel3.Text = ""
            Label_Reel4.Text = ""
            Label_Reel5.Text = ""
            Label_Reel1.BackColor = Control.DefaultBackColor
            Label_Reel2.BackColor = Control.DefaultBackColor
            Label_Reel3.BackColor = Control.DefaultBackColor
            Label_Reel4.BackColor = Control.DefaultBackColor
            Label_Reel5.BackColor = Control.DefaultBackColor
            Label_Reel1.ForeColor = Control.DefaultForeColor
            Label_Reel2.ForeColor = Control.DefaultForeColor
            Label_Reel3.ForeColor = Control.DefaultForeColor
            Label_Reel4.ForeColor = Control.DefaultForeColor
            Label_Reel5.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    ''' <summary>
    ''' Clicking an already selected row does not raise SelectedIndexChanged, so this handler
    ''' reloads the holds. Without it, labels toggled by hand could not be reset by clicking the row
    ''' again.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles ListView1.Click
        If ListView1.SelectedIndices.Count > 0 Then
            DisplayHolds()
        End If
    End Sub

    ''' <summary>
    ''' Fills the manual-holds panel from the first selected row. Callers must make sure at least
    ''' one row is selected, because it reads SelectedIndices.Item(0) without checking.
    ''' </summary>
    Private Function DisplayHolds()
        Dim i As Integer
        i = ListView1.SelectedIndices.Item(0)
        If i < ListView1.Items.Count Then
        ' A row with an empty first reel column has not been spun, so the panel is left as it was.
        If ListView1.Items(i).SubItems(1).Text <> "" Then

            TB_ManualHoldsAvie.Text = ListView1.Items(i).SubItems(0).Text
            ' Now update all the values on manualholds
            Label_Reel1.Text = Returnitem(ListView1.Items(i).SubItems(1).Text)
            ' Each reel cell holds a card number that Returnitem turns into a card name, and a
            ' number outside 0 to 52 gives an empty caption.
            Label_Reel2.Text = Returnitem(ListView1.Items(i).SubItems(2).Text)
            Label_Reel3.Text = Returnitem(ListView1.Items(i).SubItems(3).Text)
            Label_Reel4.Text = Returnitem(ListView1.Items(i).SubItems(4).Text)
            Label_Reel5.Text = Returnitem(ListView1.Items(i).SubItems(5).Text)
            ' Character n of the hold string belongs to reel n, and "1" means held. A held reel
            ' swaps its default fore and back colours, so "10100" inverts reels 1 and 3. This
            ' colour state is what Button_UpdateHolds_Click reads back, so both must use the same
            ' pair of colours.
            If ListView1.Items(i).SubItems(6).Text <> "" Then
                Dim holds As String
                holds = ListView1.Items(i).SubItems(6).Text
                If Mid(holds, 1, 1) = "1" Then
                    Label_Reel1.BackColor = Control.DefaultForeColor
                    Label_Reel1.ForeColor = Control.DefaultBackColor
                Else
                    Label_Reel1.BackColor = Control.DefaultBackColor
                    Label_Reel1.ForeColor = Control.DefaultForeColor
                End If
                If Mid(holds, 2, 1) = "1" Then
                    Label_Reel2.BackColor = Control.DefaultForeColor
                    Label_Reel2.ForeColor = Control.DefaultBackColor
                Else
                    Label_Reel2.BackColor = Control.DefaultBackColor
                    Label_Reel2.ForeColor = Control.DefaultForeColor
                End If
                If Mid(holds, 3, 1) = "1" Then
                    Label_Reel3.BackColor = Control.DefaultForeColor
                    Label_Reel3.ForeColor = Control.DefaultBackColor
                Else
                    Label_Reel3.BackColor = Control.DefaultBackColor
                    Label_Reel3.ForeColor = Control.DefaultForeColor
                End If
                If Mid(holds, 4, 1) = "1" Then
                    Label_Reel4.BackColor = Control.DefaultForeColor
                    Label_Reel4.ForeColor = Control.DefaultBackColor
                Else
                    Label_Reel4.BackColor = Control.DefaultBackColor
                    Label_Reel4.ForeColor = Control.DefaultForeColor
                End If
                If Mid(holds, 5, 1) = "1" Then
                    Label_Reel5.BackColor = Control.DefaultForeColor
                    Label_Reel5.ForeColor = Control.DefaultBackColor
                Else
                    Label_Reel5.BackColor = Control.DefaultBackColor
                    Label_Reel5.ForeColor = Control.DefaultForeColor
                End If
            Else
                ' No hold string has been recorded yet, so every reel is shown as not held.
                Label_Reel1.BackColor = Control.DefaultBackColor
                Label_Reel2.BackColor = Control.DefaultBackColor
                Label_Reel3.BackColor = Control.DefaultBackColor
                Label_Reel4.BackColor = Control.DefaultBackColor
                Label_Reel5.BackColor = Control.DefaultBackColor
                Label_Reel1.ForeColor = Control.DefaultForeColor
                Label_Reel2.ForeColor = Control.DefaultForeColor
                Label_Reel3.ForeColor = Control.DefaultForeColor
                Label_Reel4.ForeColor = Control.DefaultForeColor
                Label_Reel5.ForeColor = Control.DefaultForeColor
            End If
        End If
        End If
    End Function

    ''' <summary>
    ''' Maps a card number to a name. 0 is the Joker, and 1 to 52 run Ace to King through Spades,
    ''' Clubs, Diamonds and Hearts in blocks of 13. Within a block the rank is Spin minus the
    ''' block's offset, so 30 gives 30 - 26 = "4 of Dimonds" and 23 gives 23 - 13 = "10 of Clubs".
    ''' Any other value returns an empty string.
    ''' </summary>
    Private Function Returnitem(ByVal Spin As Integer)
        Select Case Spin
            Case 0
                Return ("Joker")
            Case 1
                Return ("Ace of Spades")
            Case 2, 3, 4, 5, 6, 7, 8, 9, 10
                Return ((Spin.ToString & " of Spades"))
            Case 11
                Return ("Jack of Spades")
            Case 12
                Return ("Queen of Spades")
            Case 13
                Return ("King of Spades")
            Case 14
                Return ("Ace of Clubs")
            Case 15, 16, 17, 18, 19, 20, 21, 22, 23
                Return (((Spin - 13).ToString & " of Clubs"))
            Case 24
                Return ("Jack of Clubs")
            Case 25
                Return ("Queen of Clubs")
            Case 26
                Return ("King of Clubs")
            Case 27
                Return ("Ace of Dimonds")
            Case 28, 29, 30, 31, 32, 33, 34, 35, 36
                Return (((Spin - 26).ToString & " of Dimonds"))
            Case 37
                Return ("Jack of Dimonds")
            Case 38
                Return ("Queen of Dimonds")
            Case 39
                Return ("King of Dimonds")
            Case 40
                Return ("Ace of Hearts")
            Case 41, 42, 43, 44, 45, 46, 47, 48, 49
                Return (((Spin - 39).ToString & " of Hearts"))
            Case 50
                Return ("Jack of Hearts")
            Case 51
                Return ("Queen of Hearts")
            Case 52
                Return ("King of Hearts")
            Case Else
                Return ("")
        End Select
    End Function

    Private Sub Label_Reel1_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles Label_Reel1.Click
        ' Colours are compared by their text form. Any back colour other than the default counts
        ' as held, so one click switches between held and not held.
        If Label_Reel1.BackColor.ToString = Control.DefaultBackColor.ToString Then
            Label_Reel1.BackColor = Control.DefaultForeColor
            Label_Reel1.ForeColor = Control.DefaultBackColor
        Else
            Label_Reel1.BackColor = Control.DefaultBackColor
            Label_Reel1.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    Private Sub Label_Reel2_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles Label_Reel2.Click
        If Label_Reel2.BackColor.ToString = Control.DefaultBackColor.ToString Then
            Label_Reel2.BackColor = Control.DefaultForeColor
            Label_Reel2.ForeColor = Control.DefaultBackColor
        Else
            Label_Reel2.BackColor = Control.DefaultBackColor
            Label_Reel2.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    Private Sub Label_Reel3_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles Label_Reel3.Click
        If Label_Reel3.BackColor.ToString = Control.DefaultBackColor.ToString Then
            Label_Reel3.BackColor = Control.DefaultForeColor
            Label_Reel3.ForeColor = Control.DefaultBackColor
        Else
            Label_Reel3.BackColor = Control.DefaultBackColor
            Label_Reel3.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    Private Sub Label_Reel4_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles Label_Reel4.Click
        If Label_Reel4.BackColor.ToString = Control.DefaultBackColor.ToString Then
            Label_Reel4.BackColor = Control.DefaultForeColor
            Label_Reel4.ForeColor = Control.DefaultBackColor
        Else
            Label_Reel4.BackColor = Control.DefaultBackColor
            Label_Reel4.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    Private Sub Label_Reel5_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles Label_Reel5.Click
        If Label_Reel5.BackColor.ToString = Control.DefaultBackColor.ToString Then
            Label_Reel5.BackColor = Control.DefaultForeColor
            Label_Reel5.ForeColor = Control.DefaultBackColor
        Else
            Label_Reel5.BackColor = Control.DefaultBackColor
            Label_Reel5.ForeColor = Control.DefaultForeColor
        End If
    End Sub

    ''' <summary>
    ''' Turns the reel label colours into a hold string for the named player, saves it in column 6
    ''' and announces it. It then recounts how many rows still have no hold string. The backup runs
    ''' even when the name box is empty, so the recovery file still reflects the table.
    ''' </summary>
    Private Sub Button_UpdateHolds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdateHolds.Click
        If TB_ManualHoldsAvie.Text <> "" Then
            ' Find out which item this is
            Dim Index As Integer
            ' The row is found again by name, not by the current selection. This works even if the
            ' selection has changed since the holds were loaded, as long as the name box still
            ' shows that player.
            Index = AvieIndex(TB_ManualHoldsAvie.Text)
            If Index > -1 Then

                Dim r1, r2, r3, r4, r5 As String
                Dim SpeakThis As String
                r1 = "0"
                r2 = "0"
                r3 = "0"
                r4 = "0"
                r5 = "0"

                ' A reel is held when its back colour differs from the default, the same test the
                ' label click handlers use. Reels 1 and 4 inverted give "10010".
                If Label_Reel1.BackColor.ToString <> Control.DefaultBackColor.ToString Then r1 = "1"
                If Label_Reel2.BackColor.ToString <> Control.DefaultBackColor.ToString Then r2 = "1"
                If Label_Reel3.BackColor.ToString <> Control.DefaultBackColor.ToString Then r3 = "1"
                If Label_Reel4.BackColor.ToString <> Control.DefaultBackColor.ToString Then r4 = "1"
                If Label_Reel5.BackColor.ToString <> Control.DefaultBackColor.ToString Then r5 = "1"

                ListView1.Items.Item(Index).SubItems(6).Text = r1 & r2 & r3 & r4 & r5

                SpeakThis = TB_ManualHoldsAvie.Text & "'s Holds have been manually updated to " & r1 & "," & r2 & "," & r3 & "," & r4 & "," & r5
                DapiSpeak(SpeakThis, 5000)

            End If

            ' The count covers every row, including rows no hold has been set for by this button.
            ' A row stops counting only once column 6 holds some text.
            Dim j As Integer
            Dim lefttohold As Integer
            lefttohold = 0
            For j = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(j).SubItems(6).Text = "" Then
                    ' Player needs to hold still
                    lefttohold = lefttohold + 1
                End If
            Next j
            SBP_Left2HoldAmount.Text = lefttohold.ToString

            ' At zero the label turns green to show that every player has held. Otherwise it shows
            ' the count, such as "Left To Hold = 2".
            If lefttohold = 0 Then
                Label_lefttohold.Text = "All Holds Are In!!"
                Label_lefttohold.ForeColor = Color.Green
            Else
                Label_lefttohold.Text = "Left To Hold = " & lefttohold.ToString
                Label_lefttohold.ForeColor = Control.DefaultForeColor
            End If

        End If

        RunBackup()

    End Sub

    Private Sub MI_EditMacros_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles MI_EditMacros.Click
        ' NormalDisplay is called first so the macro group is brought forward over the normal
        ' layout.
        NormalDisplay()
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub

    Private Sub MI_Editodds_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles MI_Editodds.Click
        NormalDisplay()
        GB_PayOutOdds.BringToFront()
        GB_PayOutOdds.Enabled = True
        GB_PayOutOdds.Visible = True
    End Sub

    ''' <summary>
    ''' The settings write is skipped when the dialog is cancelled or returns an empty file name.
    ''' </summary>
    Private Sub Button_SavePayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SavePayouts.Click
        Dim objSave As New SaveFileDialog()
        objSave.DefaultExt = "*.sof"
        objSave.Filter = "Slots Payout/Odds Files|*.sof"
        If objSave.ShowDialog() = DialogResult.OK And objSave.FileName.Length > 0 Then
            SaveSettings(objSave.FileName)
        End If
    End Sub

    Private Sub Button_LoadPayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LoadPayouts.Click
        Dim objOpen As New OpenFileDialog()
        objOpen.DefaultExt = "*.sof"
        objOpen.Filter = "Slots Payout/Odds Files|*.sof"
        If objOpen.ShowDialog() = DialogResult.OK And objOpen.FileName.Length > 0 Then
            LoadSettings(objOpen.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads out the top players in order from TBArray and TBArray2 at the index chosen below.
    ''' TBArray gives the spoken name and TBArray2 the spoken value, and the two must stay aligned
    ''' by index. Empty name slots are skipped and not counted.
    ''' </summary>
    Private Sub MI_ListTopPlayers_Click(ByVal sender As Object, ByVal e As System.EventArgs)  Handles MI_ListTopPlayers.Click
        Dim i As Integer
        Dim ChooseArray As Integer
        Dim elapsedTime As TimeSpan
        Dim SpeakThis As String
        i = 0
        ChooseArray = 0
        ListTopStart = Now
        ' Index 1 holds the daily standings and index 2 the monthly ones. The daily list is used
        ' in the basic view or when the points-per-day button is disabled.
        If MI_ViewBasic.Checked = True Or Button_pointsday.Enabled = False Then
            ' The form stays disabled for the whole readout. Each wait below spins on the UI
            ' thread until interval milliseconds have passed since ListTopStart.
            Me.Enabled = False
            ChooseArray = 1
            SpeakThis = "The Top " & NUD_ListTopPlayers.Value.ToString & " Players for today are"
            DapiSpeak(SpeakThis, 5000)
        Else
            Me.Enabled = False
            ChooseArray = 2
            SpeakThis = "The Top " & NUD_ListTopPlayers.Value.ToString & " Players for this month are"
            DapiSpeak(SpeakThis, 5000)
        End If

        ListTopNow = Now
        elapsedTime = ListTopNow.Subtract(ListTopStart)
        ' ListTopStart is taken before DapiSpeak is called, so whatever time that call takes counts
        ' toward the interval.
        Do While elapsedTime.TotalMilliseconds < interval
            ListTopNow = Now
            elapsedTime = ListTopNow.Subtract(ListTopStart)
        Loop

        Dim j As Integer
        j = 0
        ' The loop stops once the requested number of players has been spoken or the array ends,
        ' whichever comes first.
        While i < NUD_ListTopPlayers.Value And j < TBArray(ChooseArray).Length
            If TBArray(ChooseArray).GetValue(j) <> Nothing Then
                ListTopStart = Now
                SpeakThis = TBArray(ChooseArray).GetValue(j).ToString & " - " & TBArray2(ChooseArray).GetValue(j).ToString
                DapiSpeak(SpeakThis, 5000)
                ListTopNow = Now
                elapsedTime = ListTopNow.Subtract(ListTopStart)
                Do While elapsedTime.TotalMilliseconds < interval
                    ListTopNow = Now
                    elapsedTime = ListTopNow.Subtract(ListTopStart)
                Loop
                i = i + 1
            End If
            ' After the last requested player, i is pulled back by one while the next entry's
            ' value equals this one, so ties at the cut-off are all read out. With 3 requested and
            ' values 50, 40, 30, 30, the fourth player is also spoken.
            If i >= NUD_ListTopPlayers.Value Then
                If j < TBArray(ChooseArray).Length - 1 Then
                    If TBArray2(ChooseArray).GetValue(j) = TBArray2(ChooseArray).GetValue(j + 1) Then
                        ' Both players are equal on liststop value, so need to speak thm both
                        i = NUD_ListTopPlayers.Value - 1
                    End If
                End If
            End If
            j = j + 1
        End While
        ' The form is re-enabled only after the end marker, so the whole readout blocks all input.
        SpeakThis = " ** End of List ** "
        DapiSpeak(SpeakThis, 5000)
        Me.Enabled = True
    End Sub

    '************
    ' Ask For Regs
    '************

    Private Function AskForRegs(ByVal NewRound As Boolean)
        ' If a new round is starting, say that, otherwise say "we are at round x of y"
        AskForRegsStart = Now
        ' Each announcement is followed by a wait of interval milliseconds, counted from
        ' AskForRegsStart, which is set just before it is spoken.
        Dim elapsedTime2 As TimeSpan
        ' Every announcement is followed by the same busy wait. The whole sequence runs on the
        ' calling thread and takes at least one interval per spoken line.
        Dim SpeakThis As String
        ' Both current callers pass False, so only the "currently at round" wording is reached
        ' from this file.
        If NewRound = True Then
            SpeakThis = "Starting round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString
            DapiSpeak(SpeakThis, 5000)
        Else
            SpeakThis = "We are currently at round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString
            DapiSpeak(SpeakThis, 5000)
        End If
        AskForRegsNow = Now
        elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Do While elapsedTime2.TotalMilliseconds < interval
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Loop
        AskForRegsStart = Now
        SpeakThis = "Your dealer is " & hostname
        DapiSpeak(SpeakThis, 5000)
        AskForRegsNow = Now
        elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Do While elapsedTime2.TotalMilliseconds < interval
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Loop
        AskForRegsStart = Now
        ' Credits fall by the activation cost for each round already played. With a start credit
        ' of 100, a cost of 10 and round 3, the spoken amount is 100 - 10 × 2 = 80.
        SpeakThis = "The pokermachine is programmed for free games! Click 'Free Game' to activate your Free-Game-Mode! Amount of credits you get: " & (NUD_StartCredit.Value - NUD_ActivationCost.Value * (RoundNumber - 1)).ToString
        DapiSpeak(SpeakThis, 5000)
        AskForRegsNow = Now
        elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Do While elapsedTime2.TotalMilliseconds < interval
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Loop
        AskForRegsStart = Now
        ' Any joker chance above zero is announced as active, and zero as no joker.
        If NUD_ChanceOfJoker.Value > 0 Then
            SpeakThis = "Joker Card is Active"
            DapiSpeak(SpeakThis, 5000)
        Else
            SpeakThis = "No Joker in pack"
            DapiSpeak(SpeakThis, 5000)
        End If
        AskForRegsNow = Now
        elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Do While elapsedTime2.TotalMilliseconds < interval
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
        Loop
        ' When the closing round is this round, a warning is spoken. When it is later, the closing
        ' round is announced. When it is earlier, including 0, nothing more is said.
        If NUD_CloseAtRound.Value = RoundNumber Then
            AskForRegsStart = Now
            SpeakThis = "!! Reg's will close this round !!"
            DapiSpeak(SpeakThis, 5000)
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
            Do While elapsedTime2.TotalMilliseconds < interval
                AskForRegsNow = Now
                elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
            Loop
        ElseIf NUD_CloseAtRound.Value > RoundNumber Then
            AskForRegsStart = Now
            SpeakThis = "Reg's will close at round " & NUD_CloseAtRound.Value.ToString
            DapiSpeak(SpeakThis, 5000)
            AskForRegsNow = Now
            elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
            Do While elapsedTime2.TotalMilliseconds < interval
                AskForRegsNow = Now
                elapsedTime2 = AskForRegsNow.Subtract(AskForRegsStart)
            Loop
        End If
    End Function

    ''' <summary>
    ''' The button is disabled while the announcements run and enabled again afterwards. It is also
    ''' enabled again when the host answers No to a prompt.
    ''' </summary>
    Private Sub Button_AskForRegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AskForRegs.Click
        Button_AskForRegs.Enabled = False
        ' The caption "1st Spin" means the next round has not started spinning yet. Any other
        ' caption means a round is under way, so a confirmation is asked for first.
        If Button_NextRound.Text = "1st Spin" Then
            ' Registrations count as open up to and including the closing round, or at any round
            ' when the closing round is 0. Past that point the host must confirm before the
            ' announcements run.
            If RoundNumber <= NUD_CloseAtRound.Value Or NUD_CloseAtRound.Value = 0 Then
                AskForRegs(False)
            ElseIf MsgBox("Regs are closed, are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                AskForRegs(False)
            End If
        Else
            If MsgBox("You are in the middle of a round, are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                AskForRegs(False)
            End If
        End If
        Button_AskForRegs.Enabled = True
    End Sub
End Class
