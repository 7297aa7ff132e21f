Imports PokerSlotsHoster

''' <summary>The rules that the host's jobs rest on: scoring, parsing and the files.</summary>
Public Class RuleTests

    ''' <summary>Deals Alice the five cards, scores them as FirstSpin does, keeps them all and scores
    ''' them again as SecondSpin does, paying into the round points.</summary>
    Private Shared Sub DealAndKeep(ByVal host As Host, ByVal cards() As Integer)
        ' Only the ESP line is a registration; the plain line is ordinary chat. Alice is therefore
        ' the only row.
        host.Chat("Alice: deal me in", "ESP from Alice: register me!")
        host.NextCards(cards)
        ' FirstSpin is called directly, so there is no countdown. Setting every hold to 1
        ' afterwards makes SecondSpin redraw nothing, so both spins score the same five cards.
        host.CallForm("FirstSpin")
        host.Rows()(0).SubItems(6).Text = "11111"
    End Sub

    ''' <summary>
    ''' Card n has rank (n-1) mod 13 + 1 within a suit block of 13, and 0 is the joker, which fills
    ''' any card. For example, 1, 23, 37, 51, 13 is ace, 10, jack, queen and king of mixed suits, a
    ''' straight. And 0, 5, 18, 31, 44 is four fives plus the joker, the only 5 of a Kind, paying
    ''' 3200.
    ''' </summary>
    <Theory>
    <InlineData(1, 10, 11, 12, 13, "Royal Flush", 1600)>
    <InlineData(2, 3, 4, 5, 6, "Straight Flush", 800)>
    <InlineData(3, 16, 29, 42, 7, "4 of a Kind", 400)>
    <InlineData(3, 16, 29, 7, 20, "Full House", 350)>
    <InlineData(2, 5, 8, 11, 13, "Flush", 300)>
    <InlineData(1, 15, 29, 43, 5, "Straight", 250)>
    <InlineData(1, 23, 37, 51, 13, "Straight", 250)>
    <InlineData(4, 17, 30, 8, 22, "3 of a Kind", 200)>
    <InlineData(4, 17, 8, 21, 12, "Two Pairs", 150)>
    <InlineData(1, 14, 3, 18, 32, "Royal Pair", 100)>
    <InlineData(4, 17, 8, 22, 12, "Low Pair", 50)>
    <InlineData(2, 17, 32, 47, 10, "", 0)>
    <InlineData(0, 5, 18, 31, 44, "5 of a Kind", 3200)>
    <InlineData(0, 10, 11, 12, 13, "Royal Flush", 1600)>
    <InlineData(0, 14, 24, 25, 26, "Royal Flush", 1600)>
    <InlineData(0, 27, 36, 38, 39, "Royal Flush", 1600)>
    <InlineData(0, 40, 49, 50, 52, "Royal Flush", 1600)>
    <InlineData(0, 1, 10, 11, 12, "Royal Flush", 1600)>
    <InlineData(0, 2, 3, 4, 5, "Straight Flush", 800)>
    <InlineData(0, 3, 16, 29, 7, "4 of a Kind", 400)>
    <InlineData(0, 3, 16, 7, 20, "Full House", 350)>
    <InlineData(0, 2, 5, 8, 12, "Flush", 300)>
    <InlineData(0, 2, 16, 30, 45, "Straight", 250)>
    <InlineData(0, 1, 23, 37, 51, "Straight", 250)>
    <InlineData(0, 4, 17, 8, 22, "3 of a Kind", 200)>
    <InlineData(0, 11, 3, 18, 33, "Royal Pair", 100)>
    <InlineData(0, 2, 5, 20, 35, "Low Pair", 50)>
    Public Sub HandsAreNamedAndPaidBestFirst(ByVal c1 As Integer, ByVal c2 As Integer, ByVal c3 As Integer, ByVal c4 As Integer, ByVal c5 As Integer, ByVal hand As String, ByVal pays As Integer)
        Using host As New Host()
            DealAndKeep(host, {c1, c2, c3, c4, c5})
            ' The hand is named after the first spin and again after the second.
            Assert.Equal(hand, host.Cell(0, 7))
            host.CallForm("SecondSpin")
            Assert.Equal(hand, host.Cell(0, 7))
            ' A hand without a name pays nothing and leaves the round points empty.
            Assert.Equal(If(pays > 0, "Alice = " & pays, ""), host.Points("rtb_pointsround"))
        End Using
    End Sub

    <Fact>
    Public Sub ALowPairIsNoGoodHandWhenItPaysNothing()
        Using host As New Host()
            ' NUD_Winnings9 is the low pair payout. At zero, the pair of fours (4 and 17) is
            ' neither named nor counted as a good hand nor paid.
            host.Ctl(Of NumericUpDown)("NUD_Winnings9").Value = 0
            DealAndKeep(host, {4, 17, 8, 22, 12})
            Assert.Equal("", host.Cell(0, 7))
            Assert.Equal("Good Hands = 0", host.Ctl(Of Label)("Label_GoodHands").Text)
            host.CallForm("SecondSpin")
            Assert.Equal("", host.Cell(0, 7))
            Assert.Equal("", host.Points("rtb_pointsround"))
        End Using
    End Sub

    <Theory>
    <InlineData(0, "Joker")>
    <InlineData(1, "Ace of Spades")>
    <InlineData(10, "10 of Spades")>
    <InlineData(13, "King of Spades")>
    <InlineData(15, "2 of Clubs")>
    <InlineData(24, "Jack of Clubs")>
    <InlineData(27, "Ace of Dimonds")>
    <InlineData(38, "Queen of Dimonds")>
    <InlineData(49, "10 of Hearts")>
    <InlineData(52, "King of Hearts")>
    <InlineData(53, "")>
    Public Sub CardsAreNamedBySuitAndRank(ByVal card As Integer, ByVal name As String)
        Using host As New Host()
            ' Card 53 lies past the king of hearts (52), so its name is empty.
            Assert.Equal(name, host.CallForm("Returnitem", card))
        End Using
    End Sub

    <Theory>
    <InlineData("Round Number = 3", 3)>
    <InlineData("4x2", 42)>
    <InlineData("none", 0)>
    Public Sub MakeNumberKeepsOnlyTheDigits(ByVal word As String, ByVal number As Integer)
        Using host As New Host()
            ' The digits are joined in their order, so "4x2" gives 42. With no digits at all, the
            ' result is 0.
            Assert.Equal(number, CInt(host.CallForm("MakeNumber", word)))
        End Using
    End Sub

    <Fact>
    Public Sub MacrosSurviveTheirFileAndAMissingMarkerLeavesPlaceholders()
        Using host As New Host()
            Form1.MacroArray(3) = "Say" & vbLf & "this"
            Form1.MacroArray(10) = "Ten"
            ' A macro with a line feed and the last entry, 10, survive a save and a load. The
            ' cleared entry 0 comes back as "Macro 0".
            host.CallForm("SaveMacrostofile", "saved.file")
            Array.Clear(Form1.MacroArray, 0, Form1.MacroArray.Length)
            host.CallForm("LoadMacrosFromfile", "saved.file")
            Assert.Equal("Say" & vbLf & "this", Form1.MacroArray(3))
            Assert.Equal("Ten", Form1.MacroArray(10))
            Assert.Equal("Macro 0", Form1.MacroArray(0))

            ' The final "Two" has no closing marker, so it is not taken. Entries without text get
            ' the "Macro n" placeholder, including entry 10, and the editor box shows entry 1.
            File.WriteAllText("cut.file", "@~@0@~@Zero@~@1@~@One@~@2@~@Two")
            host.CallForm("LoadMacrosFromfile", "cut.file")
            Assert.Equal({"Zero", "One", "Macro 2", "Macro 3"}, Form1.MacroArray.Take(4).ToArray())
            Assert.Equal("Macro 10", Form1.MacroArray(10))
            Assert.Equal("One", host.Ctl(Of RichTextBox)("RichTextBox2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyExactRegistrationsSinceTheLatestRoundStartCount()
        Using host As New Host()
            ' A registration sent before Start does not count.
            host.Chat("ESP from Early: register me!")
            host.Start()
            ' Only Carol counts. Case does not matter, but trailing words, a trailing space, a
            ' missing ESP prefix or a missing "!" are all rejected.
            host.Chat("ESP from Carol: REGISTER ME!", "ESP from Dave: register me! please", "ESP from Eve: register me! ", "Frank: register me!", "ESP from Gina: register me")
            host.Click("Button_GetRegs")
            Assert.Equal({"Carol"}, (From row As ListViewItem In host.Rows() Select row.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OnlyWellFormedHoldsSinceTheLatestDealCountAndTheLastWins()
        Using host As New Host()
            host.Start()
            host.Register("Alice")
            ' A hold sent before the deal is ignored. A countdown of 0 deals at once.
            host.Chat("ESP from Alice: i hold 1 1 1 1 1")
            host.Ctl(Of NumericUpDown)("NUD_Countdown").Value = 0
            host.NextCards(11, 24, 3, 18, 32)
            host.Click("Button_NextRound")
            ' A trailing space, a digit other than 0 or 1, an unregistered sender and a plain chat
            ' line are all rejected. So no holds are stored and one player is still left.
            host.Chat("ESP from Alice: i hold 1 0 1 0 1 ", "ESP from Alice: i hold 1 0 2 0 1", "ESP from Zed: i hold 1 0 1 0 1", "Alice: i hold 1 0 1 0 1")
            host.Click("Button_GetRegs")
            Assert.Equal("", host.Cell(0, 6))
            Assert.Equal("Left To Hold = 1", host.Ctl(Of Label)("Label_lefttohold").Text)
            ' When both holds are well formed, the later one wins.
            host.Chat("ESP from Alice: I Hold 0 0 1 1 0", "ESP from Alice: i hold 0 1 0 1 0")
            host.Click("Button_GetRegs")
            Assert.Equal("01010", host.Cell(0, 6))
        End Using
    End Sub

    <Fact>
    Public Sub PointsFilesKeepEveryRowInDescendingOrder()
        Using host As New Host()
            ' Names and points sit in parallel arrays. ReSort_Points shows each list from high to
            ' low and leaves PokerSlotsPoints.hps on disk, which is copied before a name is
            ' changed.
            Form1.myarround(0) = "Al" : Form1.myarround2(0) = 5
            Form1.myarround(1) = "Bo" : Form1.myarround2(1) = 30
            Form1.myarround(2) = "Cy" : Form1.myarround2(2) = 12
            Form1.myarrday(0) = "Al" : Form1.myarrday2(0) = 7
            Form1.myarrmonth(0) = "Al" : Form1.myarrmonth2(0) = 100
            Form1.myarrmonth(1) = "Bo" : Form1.myarrmonth2(1) = 200
            host.CallForm("ReSort_Points")
            Assert.Equal("Bo = 30" & vbLf & "Cy = 12" & vbLf & "Al = 5", host.Points("rtb_pointsround"))
            Assert.Equal("Bo = 200" & vbLf & "Al = 100", host.Points("rtb_pointsmonth"))
            File.Copy("PokerSlotsPoints.hps", "copy.hps")

            Form1.myarround(0) = "Zed"
            ' Loading the copy restores the round rows as saved, so the changed name is gone.
            host.CallForm("loadpointsfile", "copy.hps")
            Assert.Equal("Bo = 30" & vbLf & "Cy = 12" & vbLf & "Al = 5", host.Points("rtb_pointsround"))
            Assert.Equal("Al = 7", host.Points("rtb_pointsday"))
            Assert.Equal("Bo = 200" & vbLf & "Al = 100", host.Points("rtb_pointsmonth"))

            Dim log As String = "=========Week by Week Points============" & vbLf & "Al = 7" & vbLf
            host.Ctl(Of RichTextBox)("RTB_weekbyweek").Text = log
            ' The week-by-week log is saved with the points and comes back unchanged after the box
            ' is cleared.
            host.CallForm("savePointsfile", "weekly.hps")
            host.Ctl(Of RichTextBox)("RTB_weekbyweek").Clear()
            host.CallForm("loadpointsfile", "weekly.hps")
            Assert.Equal(log, host.Ctl(Of RichTextBox)("RTB_weekbyweek").Text)
            Assert.Equal("Bo = 200" & vbLf & "Al = 100", host.Points("rtb_pointsmonth"))

            ' A file without the expected points layout is refused with a single message box.
            File.WriteAllText("junk.hps", "not points" & vbLf)
            host.AnswerNextBox("OK")
            host.CallForm("loadpointsfile", "junk.hps")
            Assert.Equal({"Error Unable to Load, Unsupported File"}, host.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub TopPlayersTiedAtTheLimitAreAllSaid()
        Using host As New Host()
            ' With a limit of 3 and day scores 50, 40, 30, 30, 20, both players tied at 30 are
            ' said but the 20 is not. That makes 6 lines: the heading, four players and the end
            ' marker.
            Dim scores() As Integer = {50, 40, 30, 30, 20}
            For index As Integer = 0 To scores.Length - 1
                Form1.myarrday(index) = "P" & index
                Form1.myarrday2(index) = scores(index)
            Next
            host.CallForm("ReSort_Points")
            host.Click("Button_pointsday")
            host.Menu("MI_ListTopPlayers")
            Dim said() As String = host.ChatLines()
            Assert.Equal({"Dealer: P0 - 50", "Dealer: P1 - 40"}, said.Skip(1).Take(2))
            Assert.Equal(6, said.Length)
            Assert.DoesNotContain("Dealer: P4 - 20", said)
        End Using
    End Sub
End Class
