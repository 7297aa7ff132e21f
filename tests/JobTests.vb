Imports PokerSlotsHoster

''' <summary>One test a job of the host, through the window's own buttons and menus.</summary>
Public Class JobTests

    ' Alice is dealt a pair of jacks, Bob nothing.
    Private Shared ReadOnly RoyalPairAndNothing() As Integer = {11, 24, 3, 18, 32, 2, 17, 33, 48, 10}

    ''' <summary>Plays round 1: Alice keeps her royal pair, Bob redraws all five into a low pair.</summary>
    Private Shared Sub PlayRoundOne(ByVal host As Host)
        ' The first five numbers go to Alice and the next five to Bob. Cards 1 to 13 are spades,
        ' 14 to 26 clubs, 27 to 39 diamonds and 40 to 52 hearts. So Alice holds the jacks of
        ' spades and clubs, the 3 of spades, the 5 of clubs and the 6 of diamonds. Bob holds an
        ' unpaired 2, 4, 7, 9 and 10.
        host.FirstDeal({"Alice", "Bob"}, RoyalPairAndNothing)
        ' A hold message carries five 0 or 1 digits, one for each reel in order. All ones keeps
        ' every card, and all zeros sends every card back for a redraw.
        host.Chat("ESP from Alice: i hold 1 1 1 1 1", "ESP from Bob: i hold 0 0 0 0 0")
        ' After a deal, Button_GetRegs reads holds from the chat rather than registrations, which
        ' is why its caption reads "Get Holds" at that point.
        host.Click("Button_GetRegs")
        host.Click("Button_CheckHolds")
        ' Only Bob's five unheld reels take these cards: the 5 of spades, 7 of clubs, 9 of
        ' diamonds, jack of hearts and 9 of spades. The two nines make a pair that scores as a low
        ' pair.
        host.NextCards(5, 20, 35, 50, 9)
        ' This second click is the second spin, which redeals the unheld cards and pays out.
        ' Afterwards the same button reads "Next Round".
        host.Click("Button_NextRound")
    End Sub

    ''' <summary>
    ''' Start takes the host's name from the chat and posts the banner as the very first chat line.
    ''' It also announces round 1, enables Button_GetRegs and disables Start.
    ''' </summary>
    <Fact>
    Public Sub StartLearnsTheHostNameAndAnnouncesRoundOne()
        Using host As New Host()
            host.Start()
            Assert.Equal("Dealer", Form1.hostname)
            Assert.Equal("Dealer:  * PokerSlots Hoster by Marlowe v1.01 * ", host.ChatLines()(0))
            Assert.Contains("Dealer: Starting round 1 of 15", host.ChatLines())
            Assert.Equal("Round 1 of 15", host.Ctl(Of Label)("Label_RoundNumber").Text)
            Assert.True(host.Ctl(Of Button)("Button_GetRegs").Enabled)
            Assert.False(host.Ctl(Of Button)("Button_Start").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' With no chat client running, a message box is raised and answered with OK. Start stays
    ''' enabled so it can be pressed again, and the shared host name keeps its "Unknown" value.
    ''' </summary>
    <Fact>
    Public Sub StartWithoutTheChatClientSaysSoAndCanBeTriedAgain()
        Using host As New Host(vzonesRunning:=False)
            host.AnswerNextBox("OK")
            host.Start()
            Assert.Equal({"VZones is not running"}, host.Seen)
            Assert.True(host.Ctl(Of Button)("Button_Start").Enabled)
            Assert.Equal("Unknown", Form1.hostname)
        End Using
    End Sub

    <Fact>
    Public Sub GetRegsListsAndAcceptsRegisteredPlayers()
        Using host As New Host()
            host.Start()
            ' Registrations come from ESP lines in the chat. Each accepted player gets an ESP
            ' confirmation, and the second status bar panel shows the count.
            host.Chat("ESP from Bob: Register Me!")
            host.Register("Alice")
            Assert.Equal({"Alice", "Bob"}, (From row As ListViewItem In host.Rows() Select row.Text).ToArray())
            Assert.Contains("ESP to Alice: Registration Accepted", host.ChatLines())
            Assert.Contains("ESP to Bob: Registration Accepted", host.ChatLines())
            Assert.Equal("2", host.Ctl(Of StatusBar)("StatusBar1").Panels(1).Text)
            ' A message with no trailing line feed is still read on the next click. The players
            ' already listed keep their places ahead of the new one.
            host.ChatWithoutLineFeed("ESP from Carol: register me!")
            host.Click("Button_GetRegs")
            Assert.Equal({"Alice", "Bob", "Carol"}, (From row As ListViewItem In host.Rows() Select row.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AskForRegsRepeatsTheRoundAnnouncement()
        Using host As New Host()
            host.Start()
            ' The closing round set here is said as the last line, after the announcements of the
            ' current round and the dealer's name.
            host.Ctl(Of NumericUpDown)("NUD_CloseAtRound").Value = 3
            host.Click("Button_AskForRegs")
            Dim said() As String = host.ChatLines()
            Assert.Contains("Dealer: We are currently at round 1 of 15", said)
            Assert.Contains("Dealer: Your dealer is Dealer", said)
            Assert.Equal("Dealer: Reg's will close at round 3", said.Last())
        End Using
    End Sub

    ''' <summary>
    ''' A countdown of 2 makes the host say "Dealing Cards in 2" and then "1" before dealing. The
    ''' window is disabled while this runs, so the test polls for the "2nd Spin" caption with
    ''' WaitFor and only then checks that the window is enabled again.
    ''' </summary>
    <Fact>
    Public Sub FirstSpinCountsDownThenDealsEveryPlayer()
        Using host As New Host()
            host.Start()
            host.Register("Alice", "Bob")
            host.Ctl(Of NumericUpDown)("NUD_Countdown").Value = 2
            host.Click("Button_NextRound")
            Assert.False(host.Form.Enabled)
            Assert.True(host.WaitFor(Function() host.Ctl(Of Button)("Button_NextRound").Text = "2nd Spin"))
            Dim said() As String = host.ChatLines()
            Assert.Contains("Dealer:  ** Dealing Cards in 2 ** ", said)
            Assert.Contains("Dealer:  ** 1 ** ", said)
            ' Each FIRST message lists the player's five cards and ends with that player's
            ' credits, which stand at 2900 before any payout.
            Assert.Single(said, Function(line) line.StartsWith("ESP to Alice: FIRST:xxx") And line.EndsWith(":xx2900x"))
            Assert.Single(said, Function(line) line.StartsWith("ESP to Bob: FIRST:xxx"))
            Assert.True(host.Form.Enabled)
            Assert.Equal("Get Holds", host.Ctl(Of Button)("Button_GetRegs").Text)
            ' Cells 1 to 5 of a row hold the five cards, cell 6 the holds and cell 7 the hand
            ' name. A filled fifth card shows the second player was dealt as well.
            Assert.NotEqual("", host.Cell(1, 5))
        End Using
    End Sub

    <Fact>
    Public Sub GetHoldsStoresEachPlayersHolds()
        Using host As New Host()
            host.FirstDeal({"Alice", "Bob"}, RoyalPairAndNothing)
            host.Chat("ESP from Alice: i hold 1 0 1 0 1")
            host.Click("Button_GetRegs")
            ' The hold digits are stored as a string in cell 6. The label counts the players still
            ' missing holds, so after Alice's message one player is left.
            Assert.Equal("10101", host.Cell(0, 6))
            Assert.Equal("Left To Hold = 1", host.Ctl(Of Label)("Label_lefttohold").Text)
            ' Upper-case "I HOLD" is accepted the same as lower case, and it is read even without
            ' a trailing line feed.
            host.ChatWithoutLineFeed("ESP from Bob: I HOLD 1 1 1 1 1")
            host.Click("Button_GetRegs")
            Assert.Equal("11111", host.Cell(1, 6))
            Assert.Equal("All Holds Are In!!", host.Ctl(Of Label)("Label_lefttohold").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckHoldsNamesMissingHoldersAndTheHostCanOverride()
        Using host As New Host()
            host.FirstDeal({"Alice", "Bob"}, RoyalPairAndNothing)
            host.Chat("ESP from Alice: i hold 1 0 1 0 1")
            ' The check says each player without holds by name, asks for holds, and keeps
            ' Button_NextRound disabled until the holds are in or the check is overridden.
            host.Click("Button_CheckHolds")
            Assert.Equal({"Dealer: Checking everyone has sent in their Holds", "Dealer: Bob", "Dealer: Please Send in your holds now"}, host.LastChatLines(3))
            Assert.False(host.Ctl(Of Button)("Button_NextRound").Enabled)

            ' This menu item reminds by ESP only the players still missing holds, which is why
            ' Alice gets no reminder.
            host.Menu("MI_ESPNoneHolders")
            Assert.Equal("ESP to Bob: I have not yet received your Holds, Please send them in now", host.ChatLines().Last())
            Assert.DoesNotContain("ESP to Alice: I have not yet received your Holds, Please send them in now", host.ChatLines())

            ' The override announces itself and enables Button_NextRound even though Bob's holds
            ' are still missing.
            host.Menu("MI_OverRideCheck")
            Assert.Equal("Dealer: The Host has Overridden The Check for Holds", host.ChatLines().Last())
            Assert.True(host.Ctl(Of Button)("Button_NextRound").Enabled)

            host.Chat("ESP from Bob: i hold 0 0 0 0 0")
            ' Once every row has holds, the same check ends with "All Ok".
            host.Click("Button_CheckHolds")
            Assert.Equal("Dealer: All Ok", host.ChatLines().Last())
        End Using
    End Sub

    <Fact>
    Public Sub HoldsAreEditedByHandOnTheReelLabels()
        Using host As New Host()
            host.FirstDeal({"Alice"}, 11, 24, 3, 18, 32)
            ' Selecting a row fills the reel labels with that row's card names. Card 11 shows as
            ' the jack of spades and card 32 as the 6 of "Dimonds".
            host.Rows()(0).Selected = True
            Assert.Equal("Jack of Spades", host.Ctl(Of Label)("Label_Reel1").Text)
            Assert.Equal("6 of Dimonds", host.Ctl(Of Label)("Label_Reel5").Text)
            ' Clicking a reel label toggles that reel's hold. Starting from no holds, clicking
            ' reels 1 and 3 gives "10100", which Button_UpdateHolds writes to the row and says
            ' with commas.
            host.ClickControl("Label_Reel1")
            host.ClickControl("Label_Reel3")
            host.Click("Button_UpdateHolds")
            Assert.Equal("10100", host.Cell(0, 6))
            Assert.Equal("Dealer: Alice's Holds have been manually updated to 1,0,1,0,0", host.ChatLines().Last())
            Assert.Equal("All Holds Are In!!", host.Ctl(Of Label)("Label_lefttohold").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SecondSpinRedealsUnheldCardsAndPaysIntoRoundAndDay()
        Using host As New Host()
            PlayRoundOne(host)
            Assert.Equal("Next Round", host.Ctl(Of Button)("Button_NextRound").Text)
            ' Alice held all five cards, so her first reel is still 11, and Bob's new cards score
            ' as a low pair.
            Assert.Equal("11", host.Cell(0, 1))
            Assert.Equal("Low Pair", host.Cell(1, 7))
            ' A royal pair pays 100 and a low pair pays 50 into the round. The day totals and the
            ' credits in each FINAL message are 2900 plus that pay: 3000 for Alice and 2950 for
            ' Bob.
            Assert.Equal("Alice = 100" & vbLf & "Bob = 50", host.Points("rtb_pointsround"))
            Assert.Equal("Alice = 3000" & vbLf & "Bob = 2950", host.Points("rtb_pointsday"))
            Dim said() As String = host.ChatLines()
            ' FINAL pads every card to two digits, so 3 is sent as "03" and 5 as "05".
            Assert.Contains("ESP to Alice: FINAL:xxx11xxx24xxx03xxx18xxx32:xx3000x", said)
            Assert.Contains("ESP to Bob: FINAL:xxx05xxx20xxx35xxx50xxx09:xx2950x", said)
            Assert.Equal("Good Hands = 2", host.Ctl(Of Label)("Label_GoodHands").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Next Round clears each row's cards and the round points, moves the round label to 2 and
    ''' resets the button to "1st Spin". It also announces the free games with the 2900 starting
    ''' credits.
    ''' </summary>
    <Fact>
    Public Sub NextRoundClearsTheCardsAndAnnouncesTheRound()
        Using host As New Host()
            PlayRoundOne(host)
            host.Click("Button_NextRound")
            Assert.Contains("Dealer: Starting round 2 of 15", host.ChatLines())
            Assert.Contains("Dealer: The pokermachine is programmed for free games! Click 'Free Game' to activate your Free-Game-Mode! Amount of credits you get: 2900", host.ChatLines())
            Assert.Equal("Round 2 of 15", host.Ctl(Of Label)("Label_RoundNumber").Text)
            Assert.Equal("1st Spin", host.Ctl(Of Button)("Button_NextRound").Text)
            Assert.Equal("", host.Cell(0, 1))
            Assert.Equal("", host.Ctl(Of RichTextBox)("rtb_pointsround").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GoodHandsAreAnnouncedWithAndWithoutTheirCards()
        Using host As New Host()
            host.FirstDeal({"Alice", "Bob"}, RoyalPairAndNothing)
            ' Only hands that have a name are listed, so Bob, who has nothing, is left out.
            host.Click("Button_AllGood")
            Assert.Equal({"Dealer: Listing All Good Deals's", "Dealer: Alice - Royal Pair", "Dealer:  ** End Of List ** "}, host.LastChatLines(3))

            host.Menu("MI_SayAllSpins")
            ' Every player's five cards are said in reel order, separated by ", ".
            Assert.Equal({"Dealer: Alice - Jack of Spades, Jack of Clubs, 3 of Spades, 5 of Clubs, 6 of Dimonds", "Dealer: Bob - 2 of Spades, 4 of Clubs, 7 of Dimonds, 9 of Hearts, 10 of Spades", "Dealer:  ** End Of List ** "}, host.LastChatLines(3))

            ' Each line adds the hand name in parentheses. Alice's line is the next-to-last line,
            ' just before the end marker.
            host.Menu("MI_EveryonesGood")
            Dim said() As String = host.ChatLines()
            Assert.Equal("Dealer: Alice - Jack of Spades, Jack of Clubs, 3 of Spades, 5 of Clubs, 6 of Dimonds - (Royal Pair)", said(said.Length - 2))
        End Using
    End Sub

    <Fact>
    Public Sub ThePlayerListMenuSendsAndSaysThePlayersCards()
        Using host As New Host()
            host.FirstDeal({"Alice"}, 11, 24, 3, 18, 32)
            ' The player-list menu items act on the selected row.
            host.Rows()(0).Selected = True
            ' The ESP message separates the card names with " , ", while the spoken one further
            ' down uses ", ".
            host.Menu("MI_ESPSpinText")
            Assert.Equal("ESP to Alice: Your 1st Deal was - Jack of Spades , Jack of Clubs , 3 of Spades , 5 of Clubs , 6 of Dimonds", host.ChatLines().Last())
            host.Menu("MI_ReSendRolls")
            Assert.Equal("ESP to Alice: FIRST:xxx11xxx24xxx03xxx18xxx32:xx2900x", host.ChatLines().Last())
            host.Menu("MI_ESPReqHolds")
            Assert.Equal("ESP to Alice: I have not yet received your Holds, Please send them in now", host.ChatLines().Last())
            host.Menu("MI_SayPlayerSpins")
            Assert.Equal("Dealer: Alice's 1st Deal was - Jack of Spades, Jack of Clubs, 3 of Spades, 5 of Clubs, 6 of Dimonds", host.ChatLines().Last())
            host.Menu("MI_SayGoodHand")
            Assert.Equal("Dealer: Alice 1st Deal is - Royal Pair", host.ChatLines().Last())
            ' ReSendALL puts a notice before the FIRST messages and a redeal prompt after them.
            host.Menu("MI_ReSendALL")
            Assert.Equal({"Dealer: Dealing your Cards..one moment please..", "ESP to Alice: FIRST:xxx11xxx24xxx03xxx18xxx32:xx2900x", "Dealer:  ** Redeal your cards now ** "}, host.LastChatLines(3))
        End Using
    End Sub

    <Fact>
    Public Sub DeletePlayerRemovesThePlayerForGood()
        Using host As New Host()
            host.Start()
            host.Register("Alice", "Bob")
            ' Deleting asks for confirmation, which is answered Yes here, and then announces the
            ' removal. The player does not come back on the next Get Regs click and is gone from
            ' the day name array too.
            host.Rows()(0).Selected = True
            host.AnswerNextBox("Yes")
            host.Menu("MI_DeletePlayer")
            Assert.Equal({"Are you sure you want to Delete Alice ?"}, host.Seen)
            Assert.Equal("Dealer: Alice has been removed from the list", host.ChatLines().Last())
            host.Click("Button_GetRegs")
            Assert.Equal({"Bob"}, (From row As ListViewItem In host.Rows() Select row.Text).ToArray())
            Assert.DoesNotContain("Alice", Form1.myarrday)
        End Using
    End Sub

    <Fact>
    Public Sub PointsAreShownAndSaidForTheRoundAndTheDay()
        Using host As New Host()
            host.Start()
            ' With no round points at all, only the "Stingy Round" line is said.
            host.Click("Button_SayRoundPoints")
            Assert.Equal("Dealer: Dealer's Stingy Round - No winners this time", host.ChatLines().Last())
            PlayRoundOne(host)
            host.Click("Button_SayRoundPoints")
            ' The round points are listed from high to low between a heading and an end marker.
            Assert.Equal({"Dealer: Points For Round 1", "Dealer: Alice = 100", "Dealer: Bob = 50", "Dealer:  ++ End of Points ++ "}, host.LastChatLines(4))
            host.Click("Button_GameTotal")
            Dim said() As String = host.ChatLines()
            Assert.Equal({"Dealer: Points For Today", "Dealer: Alice = 3000", "Dealer: Bob = 2950", "Dealer:  ++ End of Points ++ "}, host.LastChatLines(4))
            ' Button_pointsday picks the day total: it disables itself and captions the move
            ' button "Add to Month". Button_saypoints then says the day list, and the first new
            ' chat line lands at the old chat length.
            host.Click("Button_pointsday")
            Assert.False(host.Ctl(Of Button)("Button_pointsday").Enabled)
            Assert.Equal("Add to Month", host.Ctl(Of Button)("button_movepoints").Text)
            host.Click("Button_saypoints")
            Assert.Equal("Dealer: Points For Today", host.ChatLines()(said.Length))
        End Using
    End Sub

    <Fact>
    Public Sub PointsAreAddedAndChangedByHand()
        Using host As New Host()
            ' For a name not yet in the round, AddPoints adds it and announces the amount. A
            ' second call adds to the existing value, 20 + 5 = 25, and announces the change from
            ' 20 to 25.
            host.AddPoints("Carol", 20)
            Assert.Equal("Dealer: Carol Has been Manually added to this round with 20 Points", host.ChatLines().Last())
            host.AddPoints("Carol", 5)
            Assert.Equal("Dealer: This Rounds Points for Carol have been Manually Changed from 20 to 25", host.ChatLines().Last())
            Assert.Equal("Carol = 25", host.Points("rtb_pointsround"))

            ' Choosing a name in CB_Pointsround loads its current points, 25, into
            ' NUD_pointschange. Button_changepoints then replaces the value with 7 rather than
            ' adding to it.
            host.Ctl(Of ComboBox)("CB_Pointsround").SelectedItem = "Carol"
            Assert.Equal(25D, host.Ctl(Of NumericUpDown)("NUD_pointschange").Value)
            host.Ctl(Of NumericUpDown)("NUD_pointschange").Value = 7
            host.Click("Button_changepoints")
            Assert.Equal("Carol = 7", host.Points("rtb_pointsround"))
        End Using
    End Sub

    <Fact>
    Public Sub MovingTheDayToTheMonthLogsItWeekByWeek()
        Using host As New Host()
            ' With the day chosen, the moved points, after the Yes answer, end up in the month and
            ' the day box is emptied. Button_pointsmonth is then disabled.
            host.Click("Button_pointsday")
            host.AddPoints("Carol", 30)
            host.AnswerNextBox("Yes")
            host.Click("button_movepoints")
            Assert.Equal("Carol = 30", host.Points("rtb_pointsmonth"))
            Assert.Equal("", host.Ctl(Of RichTextBox)("rtb_pointsday").Text)
            Assert.False(host.Ctl(Of Button)("Button_pointsmonth").Enabled)
            ' The week-by-week log begins with its header line and gains each moved row.
            Dim log As String = host.Ctl(Of RichTextBox)("RTB_weekbyweek").Text
            Assert.StartsWith("=========Week by Week Points============", log)
            Assert.Contains("Carol = 30", log)
            ' Button_pointsWBW disables the month name combo box.
            host.Click("Button_pointsWBW")
            Assert.False(host.Ctl(Of ComboBox)("CB_Pointsmonth").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PointsAreSavedAndLoadedBack()
        Using host As New Host()
            PlayRoundOne(host)
            Dim saved As String = Path.Combine(host.Folder, "week.hps")
            ' The queued answer stands in for the save dialog, so the points go to the given path.
            host.AnswerNextBox("Save", saved)
            host.Click("Button_savepoints")
            Assert.True(File.Exists(saved))
            ' Carol is added after the save, so loading the file drops her and brings back the
            ' round and day rows as saved.
            host.AddPoints("Carol", 20)
            host.AnswerNextBox("Open", saved)
            host.Click("Button_Loadpoints")
            Assert.Equal("Alice = 100" & vbLf & "Bob = 50", host.Points("rtb_pointsround"))
            Assert.Equal("Alice = 3000" & vbLf & "Bob = 2950", host.Points("rtb_pointsday"))
        End Using
    End Sub

    <Fact>
    Public Sub TopPlayersAndThePlayerListAreSaid()
        Using host As New Host()
            PlayRoundOne(host)
            host.Click("Button_pointsday")
            host.Menu("MI_ListTopPlayers")
            ' The heading uses the configured count of 3 even with only two players, and lists day
            ' totals from high to low.
            Assert.Equal({"Dealer: The Top 3 Players for today are", "Dealer: Alice - 3000", "Dealer: Bob - 2950", "Dealer:  ** End of List ** "}, host.LastChatLines(4))
            host.Menu("MI_ListPlayersOnly")
            Assert.Equal({"Dealer: There are 2 Players on the list :-", "Dealer: Alice", "Dealer: Bob", "Dealer:  + End of List + "}, host.LastChatLines(4))
        End Using
    End Sub

    <Fact>
    Public Sub MacrosAreSaidSentAndEdited()
        Using host As New Host()
            ' An unedited macro says its placeholder text, here "Macro 1".
            host.Click("Button_macro1")
            Assert.Equal("Dealer: Macro 1", host.ChatLines().Last())
            host.Menu("MI_EditMacros")
            ' NumericUpDown2 picks which macro the editor changes.
            host.Ctl(Of NumericUpDown)("NumericUpDown2").Value = 2
            host.Ctl(Of RichTextBox)("RichTextBox2").Text = """Greeting" & vbLf & "Hello" & vbLf & vbLf & "World"
            host.Click("Button_SaveMacros")
            ' The macro file stores each entry as "@~@" index "@~@" text. The line feeds and the
            ' leading quote are kept, and the next index marker closes the text.
            Assert.Contains("@~@2@~@""Greeting" & vbLf & "Hello" & vbLf & vbLf & "World@~@3@~@", host.FileText("PokerSlotsHost.file"))
            host.Click("Button_MacroExit")
            host.Click("Button_macro2")
            Dim said() As String = host.ChatLines()
            ' Macro 2 is said line by line. The first line, which starts with a quote, and the
            ' empty line are not said.
            Assert.Equal({"Dealer: Macro 1", "Dealer: Hello", "Dealer: World"}, said)
            ' With CheckBox1 ticked, macros go by ESP to the name in TextBox3 instead of being
            ' said.
            host.Ctl(Of CheckBox)("CheckBox1").Checked = True
            host.Ctl(Of TextBox)("TextBox3").Text = "Alice"
            host.Click("Button_macro1")
            Assert.Equal("ESP to Alice: Macro 1", host.ChatLines().Last())
        End Using
    End Sub

    <Fact>
    Public Sub DrawPicksEachPlayerOnceUntilTheListIsReset()
        Using host As New Host()
            host.Start()
            host.Register("Alice", "Bob")
            ' Each draw picks a player not yet called, sends an ESP prize notice and announces the
            ' winner.
            host.Click("Button_DP")
            Dim first As String = host.ChatLines().Last().Replace("Dealer: The Winner Is - ", "")
            Assert.Contains("ESP to " & first & ": You've won a Prize", host.ChatLines())
            host.Click("Button_DP")
            Dim second As String = host.ChatLines().Last().Replace("Dealer: The Winner Is - ", "")
            ' The draw order is not fixed, so the two names are sorted before comparing. Together
            ' they must cover both players.
            Assert.Equal({"Alice", "Bob"}, {first, second}.OrderBy(Function(name) name).ToArray())
            host.AnswerNextBox("Yes")
            ' With everyone called, a reset prompt appears. Answering Yes resets the list and
            ' draws a new winner straight away.
            host.Click("Button_DP")
            Assert.Equal({"All current Players have been called" & vbLf & "Do you wish to Reset ?"}, host.Seen)
            Assert.Contains("Dealer: Everyone Called, Resetting List", host.ChatLines())
            Assert.StartsWith("Dealer: The Winner Is - ", host.ChatLines().Last())
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedToAndLoadedFromAPayoutFile()
        Using host As New Host()
            ' MI_Editodds shows the payout group box for editing.
            host.Menu("MI_Editodds")
            Assert.True(host.Ctl(Of GroupBox)("GB_PayOutOdds").Visible)
            host.Ctl(Of NumericUpDown)("NUD_Winnings0").Value = 1234
            Dim saved As String = Path.Combine(host.Folder, "generous.sof")
            host.AnswerNextBox("Save", saved)
            host.Click("Button_SavePayouts")
            ' Each payout is written on its own line as "PayOuts" index " = " value.
            Assert.Contains(vbLf & "PayOuts0 = 1234" & vbLf, File.ReadAllText(saved))
            host.Ctl(Of NumericUpDown)("NUD_Winnings0").Value = 99
            host.AnswerNextBox("Open", saved)
            ' Loading the file puts 1234 back over the 99 set just before.
            host.Click("Button_LoadPayouts")
            Assert.Equal(1234D, host.Ctl(Of NumericUpDown)("NUD_Winnings0").Value)
            host.Ctl(Of NumericUpDown)("NUD_ListTopPlayers").Value = 5
            ' Leaving the payout editor hides it, puts the top-player count into the menu text and
            ' writes it to PokerSlotsHost.sof.
            host.Click("Button_oddsExit")
            Assert.False(host.Ctl(Of GroupBox)("GB_PayOutOdds").Visible)
            Assert.Equal("List Top 5 Players", host.Ctl(Of MenuItem)("MI_ListTopPlayers").Text)
            Assert.Contains(vbLf & "List Top # = 5" & vbLf, host.FileText("PokerSlotsHost.sof"))
        End Using
    End Sub

    <Fact>
    Public Sub TheChosenViewIsKeptAcrossARestart()
        Using host As New Host()
            host.Menu("MI_ViewBasic")
            ' The basic view sizes the window to the GB_BasicSize group box. After host.Open
            ' reopens the window, the checked view and its size are kept.
            Assert.Equal(host.Ctl(Of GroupBox)("GB_BasicSize").Size, host.Form.Size)
            host.Open()
            Assert.True(host.Ctl(Of MenuItem)("MI_ViewBasic").Checked)
            Assert.Equal(host.Ctl(Of GroupBox)("GB_BasicSize").Size, host.Form.Size)
            host.Menu("MI_ViewNormal")
            host.Open()
            Assert.True(host.Ctl(Of MenuItem)("MI_ViewNormal").Checked)
            Assert.Equal(host.Ctl(Of GroupBox)("GB_NormalSize").Size, host.Form.Size)
        End Using
    End Sub

    <Fact>
    Public Sub RecoverRestoresTheRoundAfterARestart()
        Using host As New Host()
            PlayRoundOne(host)
            ' After a restart, MI_Recover brings back the players, their cards, holds and hand,
            ' the round label, both button captions and the round points. The recovered cards are
            ' not padded, so 3 shows as "3".
            host.Open()
            host.Menu("MI_Recover")
            Assert.Equal("Dealer: Recovery complete", host.ChatLines().Last())
            Assert.Equal({"Alice", "Bob"}, (From row As ListViewItem In host.Rows() Select row.Text).ToArray())
            Assert.Equal({"11", "24", "3", "18", "32", "11111", "Royal Pair"}, (From cell As ListViewItem.ListViewSubItem In host.Rows()(0).SubItems Select cell.Text).Skip(1).ToArray())
            Assert.Equal("Round 1 of 15", host.Ctl(Of Label)("Label_RoundNumber").Text)
            Assert.Equal("Get Holds", host.Ctl(Of Button)("Button_GetRegs").Text)
            Assert.Equal("Next Round", host.Ctl(Of Button)("Button_NextRound").Text)
            Assert.Equal("Alice = 100" & vbLf & "Bob = 50", host.Points("rtb_pointsround"))
        End Using
    End Sub

    <Fact>
    Public Sub RecoverWithoutABackupSaysSo()
        Using host As New Host()
            ' With no backup to recover from, a single message box is raised and answered OK.
            host.AnswerNextBox("OK")
            host.Menu("MI_Recover")
            Assert.Equal({"Error, No Recover Files Found"}, host.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndGivesTheWindowBack()
        Using host As New Host()
            ' About disables the main window until the box's only button is clicked. After that,
            ' the main window's buttons work again.
            host.Menu("MI_About")
            Assert.False(host.Form.Enabled)
            Dim box As Form = Application.OpenForms.OfType(Of About)().Single()
            Dim shown As String = String.Join("|", From label As Control In box.Controls Select label.Text)
            Assert.Contains("PokerSlots Hoster by Marlowe", shown)
            Assert.Contains("v1.01", shown)
            Assert.Contains("28th Oct 2006", shown)
            box.Controls.OfType(Of Button)().Single().PerformClick()
            Assert.True(host.Form.Enabled)
            host.Click("Button_macro1")
            Assert.Equal("Dealer: Macro 1", host.ChatLines().Last())
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Using host As New Host()
            ' Choosing exit disposes of the window.
            host.Menu("MI_exit")
            Assert.True(host.Form.IsDisposed)
        End Using
    End Sub
End Class
