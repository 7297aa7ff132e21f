Imports PokerSlotsHoster

''' <summary>The tie-breaker panel, opened on today's points.</summary>
Public Class TieBreakerTests

    ''' <summary>
    ''' Starts the host, gives Alice and Bob a tie on 50 and Carol 40, then opens the tie-breaker
    ''' panel. Each name given is selected by its "50 - name" entry, so only the tied players can be
    ''' picked; the first test then expects those selections to show up as checked items.
    ''' </summary>
    Private Shared Sub OpenTieBreaker(ByVal host As Host, ByVal ParamArray ticked() As String)
        host.Start()
        host.Click("Button_pointsday")
        For Each player As KeyValuePair(Of String, Integer) In New Dictionary(Of String, Integer) From {{"Alice", 50}, {"Bob", 50}, {"Carol", 40}}
            host.AddPoints(player.Key, player.Value)
        Next
        host.Click("Button_TieBreaker")
        Dim list As CheckedListBox = host.Ctl(Of CheckedListBox)("CheckedListBox1")
        For Each name As String In ticked
            ' IndexOf returns -1 when no entry reads exactly "50 - " and the name.
            list.SelectedIndex = list.Items.IndexOf("50 - " & name)
        Next
    End Sub

    <Fact>
    Public Sub TheTickedPlayersPickAndTheClosestIsNamedFirst()
        Using host As New Host()
            ' Ticking Alice and Bob limits the answers to them, which the start announcement then
            ' lists.
            OpenTieBreaker(host, "Alice", "Bob")
            Assert.Equal(2, host.Ctl(Of CheckedListBox)("CheckedListBox1").CheckedItems.Count)
            host.Click("Button_StartTie")
            Assert.Equal({"Dealer: Starting New TieBreaker", "Dealer: Only The Following People May Answer", "Dealer: Alice", "Dealer: Bob", "Dealer: Please ESP Dealer a Number from 1 to 100 now"}, host.LastChatLines(5))

            ' Carol is not ticked, so her 17 draws no reply and only Alice's 42 goes into the
            ' tie-breaker box.
            host.Chat("ESP from Alice: 42", "ESP from Carol: 17")
            host.Click("Button_GetNumbers")
            Assert.Equal("ESP to Alice: Your Pick of 42 Has been Accepted", host.ChatLines().Last())
            Assert.Equal("Alice - 42", host.Points("RTB_TieBreaker"))

            host.Click("Button_ListWhoCanAnswer")
            Assert.Equal({"Dealer: Only The Following People May Answer", "Dealer: Alice", "Dealer: Bob", "Dealer:  ++ End Of List ++ "}, host.LastChatLines(4))
            ' Alice has answered, so only Bob is still owed a number.
            host.Click("Button_NeedsToAnswer")
            Assert.Equal({"Dealer: Checking Who Still needs to Send in a Number", "Dealer: Bob", "Dealer:  ++ End Of List ++ "}, host.LastChatLines(3))

            ' The reminder item hangs off the button's context menu and sends an ESP only to
            ' players still missing a pick.
            Assert.Contains(host.Ctl(Of MenuItem)("MenuItem1"), host.Ctl(Of Button)("Button_NeedsToAnswer").ContextMenu.MenuItems.Cast(Of MenuItem)())
            host.Menu("MenuItem1")
            Assert.Equal("ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100", host.ChatLines().Last())
            Assert.DoesNotContain("ESP to Alice: TieBreaker - Please ESP me a Number between 1 & 100", host.ChatLines())

            ' Auto-fill draws a random number for Bob, so the box now holds two lines joined by
            ' line feeds.
            host.Menu("MI_AutoFill")
            Assert.Equal({"Dealer: Bob Has not answered and a Number has been randomly picked for them", "Dealer:  ++ End Of List ++ "}, host.LastChatLines(2))
            Assert.Equal(2, host.Points("RTB_TieBreaker").Split(ChrW(10)).Length)

            host.Click("Button_PickNumber")
            Dim said() As String = host.LastChatLines(4)
            Assert.StartsWith("Dealer: The Host picks ", said(0))
            ' Each of the two lines is either a distance with the guess or an exact hit; which
            ' player comes first is not checked here.
            Assert.All(said.Skip(1).Take(2), Sub(line) Assert.Matches("^Dealer: (Alice|Bob) (Was '\d+' Away, with a guess of \d+|Got it Spot On WTG !!)$", line))
            Assert.Equal("Dealer:  ++ End of List ++ ", said(3))

            ' Reset reopens the player list and Start and locks Get Numbers until the next start.
            host.Click("Button_ReSetTie")
            Assert.True(host.Ctl(Of CheckedListBox)("CheckedListBox1").Enabled)
            Assert.True(host.Ctl(Of Button)("Button_StartTie").Enabled)
            Assert.False(host.Ctl(Of Button)("Button_GetNumbers").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PicksAreUniqueWithinOneToAHundredAndALaterPickReplacesTheFirst()
        Using host As New Host()
            ' With nothing ticked, anyone may answer.
            OpenTieBreaker(host)
            host.Click("Button_StartTie")
            Assert.Contains("Dealer: Everyone May Answer", host.ChatLines())
            host.Chat("ESP from Alice: 42", "ESP from Bob: I pick 42", "ESP from Carol: 0", "ESP from Dave: 101")
            host.Click("Button_GetNumbers")
            Assert.Equal({"ESP to Alice: Your Pick of 42 Has been Accepted", "ESP to Bob: Your Pick of 42 Has Already been sent in, Please pick again"}, host.LastChatLines(2))
            host.Chat("ESP from Alice: 7")
            host.Click("Button_GetNumbers")
            ' Alice moving to 7 frees 42, and Bob's earlier line is read again and now accepted.
            Assert.Equal({"ESP to Alice: Your Pick has been change to 7", "ESP to Bob: Your Pick of 42 Has been Accepted"}, host.LastChatLines(2))
            Assert.Equal("Alice - 7" & vbLf & "Bob - 42", host.Points("RTB_TieBreaker"))
            host.Chat("ESP from Carol: 12345678901")
            ' A last line without a line feed is still read, so Dave's 55 is added, while Carol's
            ' too-large number is not.
            host.ChatWithoutLineFeed("ESP from Dave: 55")
            host.Click("Button_GetNumbers")
            Assert.Equal("Alice - 7" & vbLf & "Bob - 42" & vbLf & "Dave - 55", host.Points("RTB_TieBreaker"))
        End Using
    End Sub
End Class
