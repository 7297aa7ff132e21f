' Handles the menu items and buttons that read the player rows in ListView1 and either announce
' them through DapiSpeak or send each player's cards through DapiESP. Each row holds the player
' name in column 0, five card numbers in columns 1 to 5 and a good-hand text in column 7. The
' caption of Button_NextRound acts as the round state: "2nd Spin" means the shown cards are the
' first deal, and "Next Round" means they are the last. The listing routines stamp a start time
' before each message, then busy-wait until interval milliseconds have passed (ESPinterval for
' resends), and each routine keeps its own Start/Now field pair. The view handlers switch the
' window between two sizes and save settings, and the point buttons hand off to say_roundpoints
' and say_daypoints.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each routine keeps its own pair of fields. The ...Start field marks when the current message
    ''' began, and the matching ...Now field holds the latest clock reading during the wait, so
    ''' elapsed time is Now minus Start.
    ''' </summary>
    Private ReSendStart As DateTime
    Private GoodDealsStart As DateTime
    Private EveryonesGoodStart As DateTime
    Private ListPlayersStart As DateTime
    Private AllSpinsStart As DateTime
    Private ReSendNow As DateTime
    Private GoodDealsNow As DateTime
    Private EveryonesGoodNow As DateTime
    Private ListPlayersNow As DateTime
    Private AllSpinsNow As DateTime

    ''' <summary>
    ''' Sends the selected player a summary of their five cards through DapiESP, with each card cell
    ''' passed through Returnitem. The caption picks the wording: "1st Deal" while it reads "2nd
    ''' Spin" and "Last Deal" while it reads "Next Round". Any other caption means there is no deal
    ''' to report.
    ''' </summary>
    Private Sub MI_ESPSpinText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ESPSpinText.Click

        If ListView1.SelectedIndices.Count > 0 Then
            ' Only the first selected row is used, even when several rows are selected.
            Dim index As Integer = ListView1.SelectedIndices(0)
            Dim playername, sayit As String

            If Button_NextRound.Text = "2nd Spin" Then
                playername = ListView1.Items(index).SubItems(0).Text
                sayit = "Your 1st Deal was - " + Returnitem(ListView1.Items(index).SubItems(1).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(2).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(3).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(4).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(5).Text)
                DapiESP(playername, sayit, 5000)

            ElseIf Button_NextRound.Text = "Next Round" Then
                playername = ListView1.Items(index).SubItems(0).Text
                sayit = "Your Last Deal was - " + Returnitem(ListView1.Items(index).SubItems(1).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(2).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(3).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(4).Text) + " , " + Returnitem(ListView1.Items(index).SubItems(5).Text)
                DapiESP(playername, sayit, 5000)

            Else
                MsgBox("No Deal Data to Say", MsgBoxStyle.OkOnly)
            End If

        Else
            MsgBox("No Avie Selected", MsgBoxStyle.OkOnly)
        End If


    End Sub


    ''' <summary>
    ''' Resends every player's five cards plus their credit as one tagged string through DapiESP,
    ''' pacing the sends by ESPinterval. The tag is FIRST while the caption reads "2nd Spin" and
    ''' FINAL while it reads "Next Round". Each branch opens and closes with a spoken announcement,
    ''' and any other caption only shows a message box.
    ''' </summary>
    Private Sub MI_ReSendALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ReSendALL.Click
        'resends the cards for all players 

        Dim sayit As String

        If Button_NextRound.Text = "2nd Spin" Then
            Dim lang As String = "Dealing your Cards..one moment please.."
            DapiSpeak(lang, 5000)
            Dim cnt1 As Integer
            Dim Slot, Credit, Card1, Card2, Card3, Card4, Card5 As Integer
            Dim playername As String
            Dim Card1Text, Card2Text, Card3Text, Card4Text, Card5Text As String
            Dim ts As TimeSpan

            For cnt1 = 0 To ListView1.Items.Count - 1

                playername = ListView1.Items(cnt1).SubItems(0).Text

                ' ReSendStart is stamped before the message is built and sent, so the sending time
                ' counts toward ESPinterval rather than adding to it.
                ReSendStart = Now

                ' The cell text is converted implicitly to Integer. A player with no cards is
                ' skipped, as List Deals skips them.
                If ListView1.Items(cnt1).SubItems(1).Text = "" Then Continue For
                Card1 = ListView1.Items(cnt1).SubItems(1).Text
                Card2 = ListView1.Items(cnt1).SubItems(2).Text
                Card3 = ListView1.Items(cnt1).SubItems(3).Text
                Card4 = ListView1.Items(cnt1).SubItems(4).Text
                Card5 = ListView1.Items(cnt1).SubItems(5).Text

                ' Cards below 10 get a leading zero so each card always takes two characters: 7
                ' becomes "07" while 12 stays "12". The Else branches assign the Integer straight
                ' to the String through implicit conversion.
                If Card1 < 10 Then
                    Card1Text = "0" + Card1.ToString
                Else
                    Card1Text = Card1
                End If

                If Card2 < 10 Then
                    Card2Text = "0" + Card2.ToString
                Else
                    Card2Text = Card2
                End If

                If Card3 < 10 Then
                    Card3Text = "0" + Card3.ToString
                Else
                    Card3Text = Card3
                End If

                If Card4 < 10 Then
                    Card4Text = "0" + Card4.ToString
                Else
                    Card4Text = Card4
                End If

                If Card5 < 10 Then
                    Card5Text = "0" + Card5.ToString
                Else
                    Card5Text = Card5
                End If

                ' myarrday and myarrday2 are used as parallel arrays. The index of the player's
                ' name in myarrday selects that player's credit in myarrday2, so the name must be
                ' present in myarrday.
                Slot = Array.IndexOf(myarrday, playername)

                Credit = myarrday2.GetValue(Slot)

                ' With cards 7, 12, 3, 45, 9 and credit 150, this builds
                ' "FIRST:xxx07xxx12xxx03xxx45xxx09:xx150x". The fixed separators and two-digit
                ' cards keep the five cards at the same positions in every message.
                sayit = "FIRST:xxx" + Card1Text + "xxx" + Card2Text + "xxx" + Card3Text + "xxx" + Card4Text + "xxx" + Card5Text + ":xx" + Credit.ToString() + "x"

                DapiESP(playername, sayit, 5000)

                ' Spins on the clock until ESPinterval milliseconds have passed since ReSendStart.
                ' If the send already took longer, the loop body never runs and the next player
                ' follows at once.
                ReSendNow = Now
                ts = ReSendNow.Subtract(ReSendStart)
                'to slow the sending of data down
                Do While ts.TotalMilliseconds < ESPinterval
                    ReSendNow = Now
                    ts = ReSendNow.Subtract(ReSendStart)
                Loop
            Next

            sayit = " ** Redeal your cards now ** "
            DapiSpeak(sayit, 5000)

        ElseIf Button_NextRound.Text = "Next Round" Then

            sayit = " ** Redealing Last Cards ** "
            DapiSpeak(sayit, 5000)

            Dim cnt1 As Integer
            Dim Slot, Credit, Card1, Card2, Card3, Card4, Card5 As Integer
            Dim playername As String
            Dim Card1Text, Card2Text, Card3Text, Card4Text, Card5Text As String
            Dim ts As TimeSpan

            ' Same per-player steps as the first-deal branch; only the FINAL tag and the opening
            ' announcement differ.
            For cnt1 = 0 To ListView1.Items.Count - 1

                playername = ListView1.Items(cnt1).SubItems(0).Text

                ReSendStart = Now

                If ListView1.Items(cnt1).SubItems(1).Text = "" Then Continue For
                Card1 = ListView1.Items(cnt1).SubItems(1).Text
                Card2 = ListView1.Items(cnt1).SubItems(2).Text
                Card3 = ListView1.Items(cnt1).SubItems(3).Text
                Card4 = ListView1.Items(cnt1).SubItems(4).Text
                Card5 = ListView1.Items(cnt1).SubItems(5).Text

                If Card1 < 10 Then
                    Card1Text = "0" + Card1.ToString
                Else
                    Card1Text = Card1
                End If

                If Card2 < 10 Then
                    Card2Text = "0" + Card2.ToString
                Else
                    Card2Text = Card2
                End If

                If Card3 < 10 Then
                    Card3Text = "0" + Card3.ToString
                Else
                    Card3Text = Card3
                End If

                If Card4 < 10 Then
                    Card4Text = "0" + Card4.ToString
                Else
                    Card4Text = Card4
                End If

                If Card5 < 10 Then
                    Card5Text = "0" + Card5.ToString
                Else
                    Card5Text = Card5
                End If

                Slot = Array.IndexOf(myarrday, playername)

                Credit = myarrday2.GetValue(Slot)

                sayit = "FINAL:xxx" + Card1Text + "xxx" + Card2Text + "xxx" + Card3Text + "xxx" + Card4Text + "xxx" + Card5Text + ":xx" + Credit.ToString() + "x"

                DapiESP(playername, sayit, 5000)

                ReSendNow = Now
                ts = ReSendNow.Subtract(ReSendStart)
                'to slow the sending of data down
                Do While ts.TotalMilliseconds < ESPinterval
                    ReSendNow = Now
                    ts = ReSendNow.Subtract(ReSendStart)
                Loop
            Next

            sayit = " ** Redeal your cards now ** "
            DapiSpeak(sayit, 5000)

        Else
            MsgBox("No Spin Data to Say", MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Speaks a heading, then the name and good-hand text of each player whose column 7 is not
    ''' empty, waiting interval milliseconds after each message. The closing line says either that
    ''' no one scored or that the list ended.
    ''' </summary>
    Private Sub Button_AllGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AllGood.Click
        'List players and winning hands

        Me.Enabled = False
        ' Stays True only if no row passes the column 7 test, and this decides which closing
        ' message is spoken.
        Dim nonelisted As Boolean = True
        ' Stamped before the heading is spoken so the speaking time counts toward interval. For
        ' example, with interval 3000 and a DapiSpeak call that takes 500 ms, the loop waits about
        ' 2500 ms more.
        GoodDealsStart = Now
        Dim lang As String
        Dim ts As TimeSpan
        Dim i As Integer

        lang = "Listing All Good Deals's"

        DapiSpeak(lang, 5000)

        GoodDealsNow = Now
        ts = GoodDealsNow.Subtract(GoodDealsStart)
        'for a simple delay
        Do While ts.TotalMilliseconds < interval
            GoodDealsNow = Now
            ts = GoodDealsNow.Subtract(GoodDealsStart)
        Loop

        For i = 0 To (ListView1.Items.Count - 1)
            If ListView1.Items(i).SubItems(7).Text <> "" Then

                nonelisted = False
                ' Restarted for each listed player so the pause is measured from that player's own
                ' message.
                GoodDealsStart = Now
                lang = ListView1.Items(i).SubItems(0).Text & " - " & ListView1.Items(i).SubItems(7).Text
                DapiSpeak(lang, 5000)

                GoodDealsNow = Now
                ts = GoodDealsNow.Subtract(GoodDealsStart)
                'for a simple delay
                Do While ts.TotalMilliseconds < interval
                    GoodDealsNow = Now
                    ts = GoodDealsNow.Subtract(GoodDealsStart)
                Loop

            End If
        Next

        If nonelisted = True Then
            lang = "No one scored this Deal"
            DapiSpeak(lang, 5000)

        Else
            lang = " ** End Of List ** "
            DapiSpeak(lang, 5000)

        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Same flow as Button_AllGood_Click, but each spoken line also lists the five cards through
    ''' Returnitem, in the form name - card, card, card, card, card - (good-hand text).
    ''' </summary>
    Private Sub MI_EveryonesGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EveryonesGood.Click
        'List players and winning hands

        Me.Enabled = False
        Dim nonelisted As Boolean = True
        EveryonesGoodStart = Now
        Dim lang As String
        Dim ts As TimeSpan
        Dim i As Integer

        lang = "Listing All Good Deals's"

        DapiSpeak(lang, 5000)

        EveryonesGoodNow = Now
        ts = EveryonesGoodNow.Subtract(EveryonesGoodStart)
        'for a simple delay
        Do While ts.TotalMilliseconds < interval
            EveryonesGoodNow = Now
            ts = EveryonesGoodNow.Subtract(EveryonesGoodStart)
        Loop

        For i = 0 To (ListView1.Items.Count - 1)
            If ListView1.Items(i).SubItems(7).Text <> "" Then

                nonelisted = False
                EveryonesGoodStart = Now

                lang = ListView1.Items(i).SubItems(0).Text + " - " + Returnitem(ListView1.Items(i).SubItems(1).Text) + ", " + _
                Returnitem(ListView1.Items(i).SubItems(2).Text) + ", " + _
                Returnitem(ListView1.Items(i).SubItems(3).Text) + ", " + _
                Returnitem(ListView1.Items(i).SubItems(4).Text) + ", " + _
                Returnitem(ListView1.Items(i).SubItems(5).Text) + " - (" + ListView1.Items(i).SubItems(7).Text + ")"

                DapiSpeak(lang, 5000)

                EveryonesGoodNow = Now
                ts = EveryonesGoodNow.Subtract(EveryonesGoodStart)
                'for a simple delay
                Do While ts.TotalMilliseconds < interval
                    EveryonesGoodNow = Now
                    ts = EveryonesGoodNow.Subtract(EveryonesGoodStart)
                Loop

            End If
        Next

        If nonelisted = True Then
            lang = "No one scored this Deal"
            DapiSpeak(lang, 5000)

        Else
            lang = " ** End Of List ** "
            DapiSpeak(lang, 5000)

        End If
        Me.Enabled = True
    End Sub
    Private Sub CB_AlwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AlwaysOnTop.CheckedChanged
        'to keep the window on top or not

        If (CB_AlwaysOnTop.Checked = True) Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Announces the player count with singular or plural wording, then speaks each name from
    ''' column 0 with the interval pause after each. The closing marker is spoken only for two or
    ''' more players; with none, only the count line is spoken.
    ''' </summary>
    Private Sub MI_ListPlayersOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListPlayersOnly.Click
        'List players

        Me.Enabled = False
        ListPlayersStart = Now
        Dim i As Integer
        Dim ts As TimeSpan
        Dim lang As String

        If ListView1.Items.Count = 0 Then
            lang = "There are No Players Yet"
            DapiSpeak(lang, 5000)
        ElseIf ListView1.Items.Count = 1 Then
            lang = "There is 1 Player on the list :-"
            DapiSpeak(lang, 5000)
        Else
            lang = "There are " & ListView1.Items.Count.ToString & " Players on the list :-"
            DapiSpeak(lang, 5000)
        End If

        ListPlayersNow = Now
        ts = ListPlayersNow.Subtract(ListPlayersStart)
        'for a simple delay
        Do While ts.TotalMilliseconds < interval
            ListPlayersNow = Now
            ts = ListPlayersNow.Subtract(ListPlayersStart)
        Loop

        For i = 0 To (ListView1.Items.Count - 1)
            ' Restarted per name so every name gets its own full interval pause.
            ListPlayersStart = Now
            lang = ListView1.Items(i).SubItems(0).Text

            DapiSpeak(lang, 5000)

            ListPlayersNow = Now
            ts = ListPlayersNow.Subtract(ListPlayersStart)
            'for a simple delay
            Do While ts.TotalMilliseconds < interval
                ListPlayersNow = Now
                ts = ListPlayersNow.Subtract(ListPlayersStart)
            Loop

        Next

        If ListView1.Items.Count > 1 Then
            lang = " + End of List + "
            DapiSpeak(lang, 5000)
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Speaks every player's five cards through Returnitem, skipping rows whose first card cell is
    ''' empty, with the interval pause after each line.
    ''' </summary>
    Private Sub MI_SayAllSpins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_SayAllSpins.Click
        'list everyones cards

        Me.Enabled = False

        ' The form is disabled before this check, so it is re-enabled at the end on both paths:
        ' the listing and the message box.
        If ListView1.Items.Count > 0 Then

            AllSpinsStart = Now
            Dim i As Integer
            Dim lang As String
            Dim ts As TimeSpan

            lang = "Listing Everyones Cards"

            DapiSpeak(lang, 5000)

            AllSpinsNow = Now
            ts = AllSpinsNow.Subtract(AllSpinsStart)
            Do While ts.TotalMilliseconds < interval
                AllSpinsNow = Now
                ts = AllSpinsNow.Subtract(AllSpinsStart)
            Loop

            For i = 0 To (ListView1.Items.Count - 1)

                If ListView1.Items(i).SubItems(1).Text <> "" Then

                    AllSpinsStart = Now

                    lang = ListView1.Items(i).SubItems(0).Text + " - " + Returnitem(ListView1.Items(i).SubItems(1).Text) + ", " + _
                   Returnitem(ListView1.Items(i).SubItems(2).Text) + ", " + _
                   Returnitem(ListView1.Items(i).SubItems(3).Text) + ", " + _
                   Returnitem(ListView1.Items(i).SubItems(4).Text) + ", " + _
                    Returnitem(ListView1.Items(i).SubItems(5).Text)

                    DapiSpeak(lang, 5000)

                    AllSpinsNow = Now
                    ts = AllSpinsNow.Subtract(AllSpinsStart)

                    Do While ts.TotalMilliseconds < interval
                        AllSpinsNow = Now
                        ts = AllSpinsNow.Subtract(AllSpinsStart)
                    Loop

                End If

            Next

            lang = " ** End Of List ** "
            DapiSpeak(lang, 5000)
        Else
            MsgBox("There are no names to list", MsgBoxStyle.OkOnly)
        End If
        Me.Enabled = True
    End Sub

    Private Sub MI_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_About.Click
        Dim frmAbout As New About(Me)
        frmAbout.Show()
        ' The About instance receives a reference to this form, which is then disabled; nothing in
        ' this handler enables it again.
        Me.Enabled = False

    End Sub

    ''' <summary>
    ''' The two view items act as a pair with one checked at a time, and the chosen layout is passed
    ''' to SaveSettings right after it is applied.
    ''' </summary>
    Private Sub MI_ViewBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ViewBasic.Click
        'change the view to basic size
        MI_ViewNormal.Checked = False
        MI_ViewBasic.Checked = True
        BasicDisplay()
        SaveSettings("")
    End Sub

    Private Sub MI_ViewNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ViewNormal.Click
        'change the view to normal size
        MI_ViewNormal.Checked = True
        MI_ViewBasic.Checked = False
        NormalDisplay()
        SaveSettings("")
    End Sub

    ''' <summary>
    ''' Takes the window size from the GB_NormalSize group box, so that box sets the normal view's
    ''' size. The status bar is shown and brought in front of other controls.
    ''' </summary>
    Private Function NormalDisplay()
        Me.Size = GB_NormalSize.Size
        StatusBar1.Visible = True
        StatusBar1.BringToFront()
    End Function

    ''' <summary>
    ''' Mirror of NormalDisplay: the size comes from GB_BasicSize, and the status bar is hidden and
    ''' sent behind other controls.
    ''' </summary>
    Private Function BasicDisplay()
        Me.Size = GB_BasicSize.Size
        StatusBar1.Visible = False
        StatusBar1.SendToBack()
    End Function

    Private Sub Button_SayRoundPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayRoundPoints.Click
        say_roundpoints()
    End Sub

    Private Sub Button_GameTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GameTotal.Click
        say_daypoints()
    End Sub

    ''' <summary>
    ''' Speaks the selected player's good-hand text from column 7, or shows a message when it is
    ''' empty. Any caption other than "2nd Spin" gets the "Last Deal" wording. With no row selected,
    ''' the handler does nothing.
    ''' </summary>
    Private Sub MI_SayGoodHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_SayGoodHand.Click


        If ListView1.SelectedIndices.Count > 0 Then
            Dim index As Integer = ListView1.SelectedIndices(0)
            Dim tmpstring As String

            If ListView1.Items(index).SubItems(7).Text <> "" Then

                If Button_NextRound.Text = "2nd Spin" Then
                    tmpstring = ListView1.Items(index).SubItems(0).Text & " 1st Deal is - " & ListView1.Items(index).SubItems(7).Text
                    DapiSpeak(tmpstring, 5000)
                Else
                    tmpstring = ListView1.Items(index).SubItems(0).Text & " Last Deal was - " & ListView1.Items(index).SubItems(7).Text
                    DapiSpeak(tmpstring, 5000)
                End If

            Else
                MsgBox("This player does not have a good hand to Say", MsgBoxStyle.OkOnly)
            End If

        End If

    End Sub

End Class
