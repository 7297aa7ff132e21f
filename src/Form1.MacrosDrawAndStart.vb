' Covers three features of the host form: spoken macros, a random prize draw among listed players,
' and starting or recovering a game. Macros live in MacroArray. The editor shows one slot at a
' time through NumericUpDown2 and RichTextBox2. Button_SaveMacros writes every slot to a
' marker-delimited file, which LoadMacrosFromfile splits back apart. Start speaks an announcement
' and reads the text back through DapiGetText to learn the host's name, then enables the game
' buttons. MI_Recover runs Start without a new round and rebuilds the player list, round and
' button captions from backup files. After each spoken line the code busy-waits against the shared
' interval, which delay_num sets.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " MACRO STUFF "

    ''' <summary>
    ''' Speaks the macro in slot MacroNo one line at a time. The form is disabled for the whole run
    ''' and re-enabled at the end on every path, including the two message-box paths.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)
        Me.Enabled = False
        If MacroArray.GetValue(MacroNo) <> Nothing Then

            Dim Macro As String = CStr(MacroArray.GetValue(MacroNo))
            If Not DapiIsVZThere() Then
                MsgBox("VZones is not running")
            Else

                Dim first As Integer, last As Integer
                first = 1
                last = 2

                ' Each pass reads the text from first up to the next line feed. For "Hi" & vbLf &
                ' "There" the first pass speaks "Hi" (first=1, last=3). The next pass finds no
                ' line feed (last=0), so the ElseIf branch speaks "There". The loop then ends
                ' because last is 0.
                While first <= Len(Macro) And last > 0
                    last = InStr(first, Macro, vbLf)
                    ' A macro whose first character is a double quote has its whole first line
                    ' skipped. That line is a label: ToolTipText shows it without the quote, but
                    ' it is never spoken.
                    If first = 1 And Mid(Macro, 1, 1) = """" Then
                        'do nothing
                    ElseIf last > 0 Then
                        ' Blank lines, where two line feeds sit side by side, give last - first =
                        ' 0. They are skipped without any wait.
                        If last - first > 0 Then
                            Dim Difference As TimeSpan

                            MacroLineStart = Date.Now
                            ' When CheckBox1 is ticked and TextBox3 holds a name, the line goes
                            ' through DapiESP with that name. Otherwise it goes through DapiSpeak.
                            If CheckBox1.Checked = True And TextBox3.TextLength >= 1 Then
                                DapiESP(TextBox3.Text, Mid(Macro, first, last - first), 60000)
                            Else
                                DapiSpeak(Mid(Macro, first, last - first), 60000)
                            End If

                            'make sure the spoken text is completely spoken before going on again
                            MacroLineNow = Date.Now
                            Difference = MacroLineNow.Subtract(MacroLineStart)

                            ' Spins until interval milliseconds have passed since the line was
                            ' sent, so lines are sent no faster than the chosen delay. The UI
                            ' thread is held for the whole loop.
                            While Difference.TotalMilliseconds < interval

                                MacroLineNow = Date.Now
                                Difference = MacroLineNow.Subtract(MacroLineStart)

                            End While

                        End If
                    ElseIf Mid(Macro, first, 1) <> vbLf Then
                        ' This is the final segment, which has no trailing line feed. It is spoken
                        ' from first to the end of the text, then followed by the same wait.
                        MacroLineStart = Date.Now
                        If CheckBox1.Checked = True And TextBox3.TextLength >= 1 Then
                            DapiESP(TextBox3.Text, Mid(Macro, first), 60000)
                        Else
                            DapiSpeak(Mid(Macro, first), 60000)
                        End If

                        Dim Difference As TimeSpan


                        'make sure the spoken text is completely spoken before going on again
                        MacroLineNow = Date.Now
                        Difference = MacroLineNow.Subtract(MacroLineStart)

                        While Difference.TotalMilliseconds < interval

                            MacroLineNow = Date.Now
                            Difference = MacroLineNow.Subtract(MacroLineStart)

                        End While

                    End If
                    ' After the final segment last is 0, so first resets to 1. The While condition
                    ' then fails on last > 0, which ends the loop.
                    first = last + 1
                End While
            End If

        Else
            MsgBox("No Macro to Say")
        End If
        Me.Enabled = True
    End Function

    Private Function SaveMacrostofile(ByVal filename As String)
        Dim i As Integer
        Dim savestring As String
        Dim lineno As String = "0"

        While i < MacroArray.Length
            ' savestring starts as Nothing, and VB string concatenation treats that as an empty
            ' string on the first pass.
            savestring = savestring & "@~@" & lineno & "@~@"
            If MacroArray.GetValue(i) <> Nothing Then
                savestring = savestring + MacroArray.GetValue(i)
            Else
                savestring = savestring & "Macro " & lineno
            End If
            i = i + 1
            lineno = CStr(i)
        End While

        lineno = CStr(i)
        ' The closing marker carries the array length. Without it LoadMacrosFromfile would find no
        ' end for the last slot.
        savestring = savestring & "@~@" & lineno & "@~@"

        ' FileMode.Create replaces any existing file. No older content survives a save.
        Dim fs As New FileStream(filename, FileMode.Create)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(savestring.ToString)
        sw.Close()
        fs.Close()



    End Function
    ''' <summary>
    ''' Reverses SaveMacrostofile. Slot i gets the text between the marker for i and the marker for
    ''' i + 1. Extraction assumes the file begins with marker 0 at position 1. Any text in a macro
    ''' that matches a later marker splits the slot there. FileMode.Open needs the file to exist.
    ''' </summary>
    Private Function LoadMacrosFromfile(ByVal filename As String)
        Dim i As Integer = 0
        Dim idno As String = "1"
        Dim lineno As Integer
        Dim lastlineMark, thislineMark As New Integer
        Dim nextmark As Integer = 1
        Dim fs As New FileStream(filename, FileMode.Open)
        Dim streamtext As String = ""
        Dim sr As StreamReader = New StreamReader(fs)
        streamtext = sr.ReadToEnd()
        sr.Close()
        fs.Close()

        Dim Beginline As String = "@~@" & idno & "@~@"
        thislineMark = InStr(nextmark, streamtext, Beginline)
        lastlineMark = Beginline.Length
        While i < MacroArray.Length And thislineMark > 0
            ' The slot text starts just after the previous marker, at nextmark + lastlineMark. For
            ' slot 0, nextmark=1 and lastlineMark=7, so copying starts at 8, right after
            ' "@~@0@~@". It runs until the next marker is found.
            MacroArray.SetValue(Mid(streamtext, nextmark + lastlineMark, thislineMark - nextmark - lastlineMark), i)
            i = i + 1
            lineno = i + 1
            idno = CStr(lineno)
            ' lastlineMark is read before Beginline changes, so it holds the length of the marker
            ' just passed, which now sits at nextmark. From slot 10 on, markers such as "@~@10@~@"
            ' are 8 characters long and the offset grows to match.
            lastlineMark = Beginline.Length
            Beginline = "@~@" & idno & "@~@"
            nextmark = thislineMark
            thislineMark = InStr(nextmark, streamtext, Beginline)
        End While
        ' If a marker is missing, from a short or damaged file, every remaining slot from i onward
        ' gets the "Macro <i>" placeholder. A file that ends correctly leaves the loop with
        ' thislineMark > 0 and skips this step.
        If thislineMark = 0 Then
            While i < MacroArray.Length
                MacroArray.SetValue("Macro " + i.ToString, i)
                i = i + 1
            End While
        End If

        ' Setting the value to 1 only raises ValueChanged if the value was something else. The
        ' next two lines refresh the editor and its title even when it was already 1.
        NumericUpDown2.Value = 1
        RichTextBox2.Text = MacroArray.GetValue(1)
        GroupBox_Macro.Text = "Macro 1"
        SetMacroToolTips()
    End Function

    ''' <summary>
    ''' Builds a button's tooltip from its macro: the first line with any leading quote removed, cut
    ''' to 30 characters. For """Welcome" &amp; vbLf &amp; "Hello all" the line feed ends up at
    ''' position 8 after the quote is stripped, so the result is "Welcome".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim textposition As Integer
        Dim TooltipString As String = MacroArray.GetValue(MacroNo)
        If Mid(TooltipString, 1, 1) = """" Then
            TooltipString = Mid(TooltipString, 2)
        End If

        textposition = InStr(TooltipString, vbLf)

        ' A first line longer than 30 characters is cut to 30. A blank first line returns a single
        ' space. With no line feed at all, the whole text is cut to 30, and empty text returns
        ' "MacroEmpty".
        If textposition > 30 Then
            Return (Mid(TooltipString, 1, 30))
        ElseIf textposition <> 0 Then
            If textposition = 1 Then
                Return (" ")
            Else
                Return (Mid(TooltipString, 1, textposition - 1))
            End If
        Else
            If TooltipString.Length > 30 Then
                Return (Mid(TooltipString, 1, 30))
            ElseIf TooltipString.Length > 0 Then
                Return (TooltipString)
            Else
                Return ("MacroEmpty")
            End If
        End If
    End Function
    ''' <summary>
    ''' Shows the macro editor group on top of the other controls and enables it.
    ''' </summary>
    Private Sub MenuItemEditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub
    ''' <summary>
    ''' Hides the macro editor again. It calls BasicDisplay only when MI_ViewBasic is checked.
    ''' </summary>
    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        GroupBox_Macro.Enabled = False
        GroupBox_Macro.SendToBack()
        If MI_ViewBasic.Checked = True Then
            Call BasicDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Buttons 1 to 10 map straight to MacroArray indices 1 to 10, so no button here uses index 0.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, ToolTipText(1))
        ToolTip1.SetToolTip(Button_macro2, ToolTipText(2))
        ToolTip1.SetToolTip(Button_macro3, ToolTipText(3))
        ToolTip1.SetToolTip(Button_macro4, ToolTipText(4))
        ToolTip1.SetToolTip(Button_macro5, ToolTipText(5))
        ToolTip1.SetToolTip(Button_macro6, ToolTipText(6))
        ToolTip1.SetToolTip(Button_macro7, ToolTipText(7))
        ToolTip1.SetToolTip(Button_macro8, ToolTipText(8))
        ToolTip1.SetToolTip(Button_macro9, ToolTipText(9))
        ToolTip1.SetToolTip(Button_macro10, ToolTipText(10))
    End Function


    ''' <summary>
    ''' Only the slot currently shown in the editor takes the editor text. The whole array is then
    ''' written to PokerSlotsHost.file under recoverpath, and the tooltips are rebuilt from the new
    ''' text.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        Dim save As Integer
        save = NumericUpDown2.Value
        MacroArray.SetValue(RichTextBox2.Text, save)
        SaveMacrostofile(recoverpath + "\PokerSlotsHost.file")
        SetMacroToolTips()
    End Sub

#End Region

#Region " DRAW PLAYER FOR PRIZE "

    ''' <summary>
    ''' Picks a random player from ListView1 who is not yet in AlreadyWon, announces them and
    ''' records them. The button stays disabled for the whole draw.
    ''' </summary>
    Private Sub Button_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Button_DP.Enabled = False
        If ListView1.Items.Count = 0 Then
            MsgBox("Error No Winners to Draw From")
        Else

            Dim RandomNumber, i, FoundLoc As Integer
            Dim Difference As TimeSpan
            'Basic random reading, see documentation of .net framework for more information
            Dim r As New Random
            RandomNumber = 0
            FoundLoc = 0
            ' check to see if any players are left to draw
            While RandomNumber < ListView1.Items.Count
                ' This first pass only checks that at least one player is still eligible.
                ' RandomNumber serves as the row index, and setting it to Count ends the loop once
                ' a match is found.
                If Array.IndexOf(AlreadyWon, ListView1.Items(RandomNumber).SubItems(0).Text) = -1 Then
                    RandomNumber = ListView1.Items.Count
                    FoundLoc = 1
                End If
                RandomNumber = RandomNumber + 1
            End While

            If FoundLoc = 0 Then
                ' When everyone has won, the user may clear AlreadyWon and draw again. Answering
                ' No leaves FoundLoc at 0, so no draw happens.
                If MsgBox("All current Players have been called" & vbLf & "Do you wish to Reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    DrawStart = Date.Now
                    Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                    DapiSpeak("Everyone Called, Resetting List", 5000)
                    FoundLoc = 1

                    'make sure the spoken text is completely spoken before going on again
                    DrawNow = Date.Now
                    Difference = DrawNow.Subtract(DrawStart)

                    While Difference.TotalMilliseconds < interval

                        DrawNow = Date.Now
                        Difference = DrawNow.Subtract(DrawStart)

                    End While
                End If
            End If


            If FoundLoc = 1 Then
                DrawStart = Date.Now
                DapiSpeak("Drawing a Player at Random...", 5000)
                'Set random number
                RandomNumber = r.Next(1, 10000)

                'also takes out people who have already won
                FoundLoc = 0
                ' Walks the rows in a circle and counts only eligible ones until the count reaches
                ' the random number (1 to 9999). With rows A (already won), B, C, D and a number
                ' of 5, the walk counts B=1, C=2, D=3, skips A, then B=4, C=5, so C wins. The walk
                ' always ends because the check above guarantees at least one eligible row.
                i = -1
                While FoundLoc < RandomNumber
                    i = i + 1
                    If i >= ListView1.Items.Count Then
                        i = 0
                    End If
                    If Array.IndexOf(AlreadyWon, ListView1.Items(i).SubItems(0).Text) = -1 Then
                        FoundLoc = FoundLoc + 1
                    End If
                End While

                'make sure the spoken text is completely spoken before going on again
                DrawNow = Date.Now
                Difference = DrawNow.Subtract(DrawStart)

                ' Waits interval milliseconds from the start of "Drawing a Player at Random..."
                ' before the result is announced.
                While Difference.TotalMilliseconds < interval

                    DrawNow = Date.Now
                    Difference = DrawNow.Subtract(DrawStart)

                End While

                ' AlreadyWon works as a fixed-size list whose empty slots are Nothing. Array.Clear
                ' restores that state, and each winner fills the first empty slot.
                RandomNumber = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue(ListView1.Items(i).SubItems(0).Text, RandomNumber)

                ' The winner gets a DapiESP message first, then the result is announced through
                ' DapiSpeak.
                DapiESP(ListView1.Items(i).SubItems(0).Text, "You've won a Prize", 5000)
                DapiSpeak("The Winner Is - " & ListView1.Items(i).SubItems(0).Text, 5000)

            End If
        End If

        Button_DP.Enabled = True

    End Sub

#End Region

#Region "Start"

    ''' <summary>
    ''' Speaks the start announcement, then polls DapiGetText for up to ten seconds to find the
    ''' host's name in front of that announcement. It returns True when the name is found. It
    ''' returns nothing when the check at the start fails or the name isn't found, and in those
    ''' cases the start controls are re-enabled.
    ''' </summary>
    Private Function Start(ByVal Recovering As Boolean)
        Dim Difference As TimeSpan
        Dim tries As Integer
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Button_Start.Enabled = False
        'make sure Dapi is there
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
            Exit Function
        End If
        Dim Beginstring As String
        Dim textposition As Integer
        Dim nextcopy, placemark, Endposition As Integer
        tries = 0
        ' The announcement includes version_no. The search below looks for this exact string, so
        ' both uses must stay identical.
        Beginstring = " * PokerSlots Hoster by Marlowe " & version_no & " * "

        AnnounceStart = Date.Now
        DapiSpeak(Beginstring, 5000)

        'make sure the spoken text is completely spoken before going on again
        AnnounceNow = Date.Now
        Difference = AnnounceNow.Subtract(AnnounceStart)

        ' This fixed 250 ms gap after the first announcement does not use the user-chosen
        ' interval.
        While Difference.TotalMilliseconds < 250

            AnnounceNow = Date.Now
            Difference = AnnounceNow.Subtract(AnnounceStart)

        End While


        AnnounceStart = Date.Now
        DapiSpeak("To download the Card or Hoster, please goto http://www.cardhost.example", 5000)


        'make sure the spoken text is completely spoken before going on again

        AnnounceNow = Date.Now
        Difference = AnnounceNow.Subtract(AnnounceStart)

        ' Waits one full second after the second announcement before reading text back.
        While Difference.TotalSeconds < 1

            AnnounceNow = Date.Now
            Difference = AnnounceNow.Subtract(AnnounceStart)

        End While

        AnnounceStart = Date.Now
        AnnounceNow = Date.Now
        Difference = AnnounceNow.Subtract(AnnounceStart)
        ' Runs only while hostname is still "Unknown". A name found by an earlier call is kept and
        ' the read is skipped. The ten-second limit is measured from here.
        While hostname = "Unknown" And tries = 0 And Difference.TotalSeconds < 10
            RTB_Temp.Clear()
            Dim myString As Object
            ' Fills a buffer of 32678 null characters and passes it, with its length, to
            ' DapiGetText.
            myString = New String(vbNullChar, 32678)
            RTB_Temp.Text = DapiGetText(CStr(myString), Len(myString), 5000)
            ' Reads again for as long as fewer than 5 characters come back. It gives up, setting
            ' tries to 1, if the check fails or ten seconds pass.
            While RTB_Temp.TextLength < 5 And tries = 0
                If Not DapiIsVZThere() Then
                    MsgBox("VZones is not running")
                    tries = 1
                Else
                    RTB_Temp.Text = DapiGetText(CStr(myString), Len(myString), 5000)
                End If
                AnnounceNow = Date.Now
                Difference = AnnounceNow.Subtract(AnnounceStart)
                If Difference.TotalSeconds > 10 Then
                    tries = 1
                End If
            End While
            If tries = 0 Then

                textposition = InStr(1, RTB_Temp.Text, Beginstring)


                If textposition > 0 Then
                    placemark = 0
                    nextcopy = 1
                    ' Moves forward through repeated copies of the announcement. textposition ends
                    ' at the last copy, and placemark at the copy before it, or 0 if there is only
                    ' one.
                    While nextcopy > 0
                        nextcopy = InStr(textposition + 1, RTB_Temp.Text, Beginstring)
                        If nextcopy > 0 Then
                            placemark = textposition
                            textposition = nextcopy
                        End If
                    End While

                    Endposition = placemark

                    ' Moves placemark to the last line feed before the announcement, where the
                    ' host's chat line begins. With no line feed after the announcement, the end
                    ' of the text stands in for one.
                    While Endposition < textposition
                        Endposition = InStr(placemark + 1, RTB_Temp.Text, vbLf)
                        If Endposition = 0 Then Endposition = RTB_Temp.TextLength + 1
                        If (Endposition < textposition) Then
                            placemark = Endposition
                        End If


                    End While
                    ' The host name is the text between the start of that line and its first ": ".
                    ' For "ab" & vbLf & "Host1: " followed by the announcement, placemark becomes
                    ' 3 and the ": " is at 9. Mid(text, 4, 5) gives "Host1".
                    Endposition = InStr(placemark + 1, RTB_Temp.Text, ": ")
                    hostname = Mid(RTB_Temp.Text, placemark + 1, Endposition - placemark - 1)
                End If



            End If
            AnnounceNow = Date.Now
            Difference = AnnounceNow.Subtract(AnnounceStart)
        End While

        ' On success the start controls stay disabled and the game buttons are enabled.
        ' StartNextRound runs only for a fresh start, not for a recovery.
        If tries = 0 And hostname <> "Unknown" Then
            Button_TieBreaker.Enabled = True
            Button_DP.Enabled = True
            Button_GetRegs.Enabled = True
            Button_AskForRegs.Enabled = True
            Button_NextRound.Enabled = True
            Button_UpdateHolds.Enabled = True
            Button_CheckHolds.Enabled = True
            Button_AllGood.Enabled = True
            Button_SayRoundPoints.Enabled = True
            Button_GameTotal.Enabled = True
            If Recovering = False Then
                StartNextRound()
            End If
            Return (True)
        Else
            MsgBox("Error Getting Host Name, Try Again...")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
        End If


    End Function

    Private Sub MI_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disables the start controls before Start runs. Start disables them again and re-enables them
    ''' only on failure.
    ''' </summary>
    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Start(False)
    End Sub

    Private Sub MI_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Start.Click
        ' The menu item reuses the button's Click handler, so both entry points take the same
        ' path.
        Button_Start.PerformClick()
    End Sub

    ''' <summary>
    ''' Recovery needs PokerSlotsHost.hbu under recoverpath. Nothing is restored unless Start(True)
    ''' returns True, which means the host name was found without starting a new round.
    ''' </summary>
    Private Sub MI_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Recover.Click

        If File.Exists(recoverpath + "\PokerSlotsHost.hbu") Then
            Button_Start.Enabled = False
            MI_Recover.Enabled = False
            MI_Start.Enabled = False
            If Start(True) = True Then
                DapiSpeak("Attempting to Recover", 5000)

                ' The points file is optional. It is loaded only if present.
                If File.Exists(recoverpath + "\PokerSlotsPoints.hps") Then
                    Call loadpointsfile(recoverpath + "\PokerSlotsPoints.hps")
                End If

                RTB_FileTemp.LoadFile(recoverpath + "\PokerSlotsHost.hbu", RichTextBoxStreamType.PlainText)
                ' Adds a line feed if the text doesn't end with one, so every line, including the
                ' last, has a terminator for the InStr scans below.
                If Not RTB_FileTemp.Text.EndsWith(vbLf) Then RTB_FileTemp.AppendText(vbLf)
                ListView1.Items.Clear()
                Dim textpositionStart, textpositionend, Endposition, avieno, SubItemCount, ListViewEnd As Integer
                textpositionStart = 1
                ' Player lines are read only up to the end-of-list marker line. If that marker is
                ' missing, ListViewEnd is 0 and no players are loaded.
                ListViewEnd = InStr(RTB_FileTemp.Text, " *** END OF LISTVIEW *** " & vbLf)
                textpositionend = InStr(RTB_FileTemp.Text, vbLf)

                While textpositionend < ListViewEnd And textpositionend > 0
                    ListView1.Items.Add("BLANK AVIE FOR RECOVER")

                    ' Each line first becomes a placeholder row, which AvieIndex locates. The
                    ' placeholder text is replaced before the next row is added, so only one
                    ' placeholder exists at a time.
                    avieno = AvieIndex("BLANK AVIE FOR RECOVER")
                    ' Each line holds Columns.Count - 1 comma-terminated values followed by the
                    ' name. With three columns, "10,20,Host1" gives subitems "10" and "20" and the
                    ' name "Host1". A line with too few commas makes the scan take fields from the
                    ' next line.
                    For SubItemCount = 0 To (ListView1.Columns.Count - 2)
                        Endposition = InStr(textpositionStart, RTB_FileTemp.Text, ",")
                        ListView1.Items(avieno).SubItems.Add(Mid(RTB_FileTemp.Text, textpositionStart, Endposition - textpositionStart))
                        textpositionStart = Endposition + 1
                    Next
                    ' Whatever follows the last comma, up to the line feed, becomes the row's name
                    ' in SubItems(0).
                    ListView1.Items(avieno).SubItems(0).Text = Mid(RTB_FileTemp.Text, textpositionStart, textpositionend - textpositionStart)

                    textpositionStart = textpositionend + 1
                    textpositionend = InStr(textpositionStart, RTB_FileTemp.Text, vbLf)
                End While
                ListView1.Sort()

                ' The whole "Round Number = <n>" segment, label included, is passed to MakeNumber.
                textpositionStart = InStr(RTB_FileTemp.Text, "Round Number = ")
                Endposition = InStr(textpositionStart, RTB_FileTemp.Text, vbLf)
                RoundNumber = MakeNumber(Mid(RTB_FileTemp.Text, textpositionStart, Endposition - textpositionStart))

                SBP_PlayersAmount.Text = ListView1.Items.Count.ToString
                Label_RoundNumber.Text = "Round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString

                textpositionStart = InStr(RTB_FileTemp.Text, "GetRegs = ")
                ' 10 is the length of "GetRegs = ", so copying starts right after the label and
                ' runs to the line end.
                textpositionStart = textpositionStart + 10
                Endposition = InStr(textpositionStart, RTB_FileTemp.Text, vbLf)
                Button_GetRegs.Text = Mid(RTB_FileTemp.Text, textpositionStart, Endposition - textpositionStart)

                textpositionStart = InStr(RTB_FileTemp.Text, "NextRound = ")
                ' 12 is the length of "NextRound = ".
                textpositionStart = textpositionStart + 12
                Endposition = InStr(textpositionStart, RTB_FileTemp.Text, vbLf)
                Button_NextRound.Text = Mid(RTB_FileTemp.Text, textpositionStart, Endposition - textpositionStart)

                ' A saved caption of "2nd Spin" leaves Button_NextRound disabled after recovery.
                If Button_NextRound.Text = "2nd Spin" Then
                    Button_NextRound.Enabled = False
                End If
                DapiSpeak("Recovery complete", 5000)
            End If
        Else
            MsgBox("Error, No Recover Files Found")
        End If

    End Sub

    ''' <summary>
    ''' Turns the selected label into the interval in milliseconds used by the speech waits. Any
    ''' text not listed falls back to 500, for example "2 Seconds" gives 2000 and an unmatched label
    ''' gives 500.
    ''' </summary>
    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged

        interval = 500
        If delay_num.Text = "0.1 Seconds" Then
            interval = 100
        End If
        If delay_num.Text = "0.2 Seconds" Then
            interval = 200
        End If
        If delay_num.Text = "0.3 Seconds" Then
            interval = 300
        End If
        If delay_num.Text = "0.4 Seconds" Then
            interval = 400
        End If
        If delay_num.Text = "0.5 Seconds" Then
            interval = 500
        End If
        If delay_num.Text = "0.6 Seconds" Then
            interval = 600
        End If
        If delay_num.Text = "0.7 Seconds" Then
            interval = 700
        End If
        If delay_num.Text = "0.8 Seconds" Then
            interval = 800
        End If
        If delay_num.Text = "0.9 Seconds" Then
            interval = 900
        End If
        If delay_num.Text = "1 Second" Then
            interval = 1000
        End If
        If delay_num.Text = "2 Seconds" Then
            interval = 2000
        End If

    End Sub


    ''' <summary>
    ''' Same label-to-millisecond mapping as delay_num, but it stores the result in ESPinterval,
    ''' again with 500 as the fallback.
    ''' </summary>
    Private Sub ESPdelay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ESPdelay_num.SelectedIndexChanged

        ESPinterval = 500
        If ESPdelay_num.Text = "0.1 Seconds" Then
            ESPinterval = 100
        End If
        If ESPdelay_num.Text = "0.2 Seconds" Then
            ESPinterval = 200
        End If
        If ESPdelay_num.Text = "0.3 Seconds" Then
            ESPinterval = 300
        End If
        If ESPdelay_num.Text = "0.4 Seconds" Then
            ESPinterval = 400
        End If
        If ESPdelay_num.Text = "0.5 Seconds" Then
            ESPinterval = 500
        End If
        If ESPdelay_num.Text = "0.6 Seconds" Then
            ESPinterval = 600
        End If
        If ESPdelay_num.Text = "0.7 Seconds" Then
            ESPinterval = 700
        End If
        If ESPdelay_num.Text = "0.8 Seconds" Then
            ESPinterval = 800
        End If
        If ESPdelay_num.Text = "0.9 Seconds" Then
            ESPinterval = 900
        End If
        If ESPdelay_num.Text = "1 Second" Then
            ESPinterval = 1000
        End If
        If ESPdelay_num.Text = "2 Seconds" Then
            ESPinterval = 2000
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each of the ten macro buttons passes its own number, the same index SetMacroToolTips uses
    ''' for its tooltip.
    ''' </summary>
    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        SayMacro(1)
    End Sub

    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        SayMacro(2)
    End Sub

    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub

    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)
    End Sub

    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub

    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub

    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub

    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub

    Private Sub Button_macro9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro9.Click
        SayMacro(9)
    End Sub

    Private Sub Button_macro10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro10.Click
        SayMacro(10)
    End Sub

    ''' <summary>
    ''' Loads the selected slot into the editor and retitles the group. Unsaved editor text for the
    ''' previous slot is dropped, because only Button_SaveMacros writes editor text back into
    ''' MacroArray.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim MacroNo As Integer
        MacroNo = NumericUpDown2.Value
        Dim MacrosString As String
        MacrosString = MacroNo
        RichTextBox2.Text = MacroArray.GetValue(MacroNo)
        GroupBox_Macro.Text = "Macro " & MacrosString
    End Sub
End Class
