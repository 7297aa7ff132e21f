' Runs a number-guessing tie breaker from the form. The host fills a checklist of tied players
' from the round, day or month table. Start Tie clears the round arrays and sends the prompt. Get
' Numbers then reads the chat text and keeps the latest in-range ESP reply from each permitted
' name after the last prompt, storing unique picks in the parallel RoundNames and RoundPick
' arrays. Needs To Answer, the reminder menu and Auto Fill each refresh those picks first and then
' act on checked names that are still missing. Pick Number draws the host's number and announces
' each player's distance, closest first. Every DapiSpeak or DapiESP call is followed by a busy
' wait of interval milliseconds, so messages stay spaced out.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button_TieBreaker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click
        Dim tbindex As Integer
        Call NormalDisplay()
        Button_TieBreaker.Enabled = False
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()
        ' The table is chosen by which points button is disabled, testing round first, then day,
        ' then month. If none is disabled, TBAN keeps its previous value.
        If Not Button_pointsround.Enabled Then
            TBAN = 0 ' TIE BREAKER ACTIVE NUMBER
        ElseIf Not Button_pointsday.Enabled Then
            TBAN = 1
        ElseIf Not Button_pointsmonth.Enabled Then
            TBAN = 2
        End If
        ' Each filled slot becomes an item of the form "TBArray2 value - name".
        ' Button_GetNumbers_Click rebuilds this exact text to find an item, and ReturnAvieName
        ' cuts the name back out after " - ", so all three must agree on the format.
        For tbindex = 0 To TBArray(TBAN).Length - 1
            If TBArray(TBAN).GetValue(tbindex) <> Nothing Then
                Dim aviestring As String = CStr(TBArray2(TBAN).GetValue(tbindex))
                CheckedListBox1.Items.Add(aviestring + " - " + TBArray(TBAN).GetValue(tbindex))
            End If
        Next
        Button_TieBreaker.Enabled = True
    End Sub

    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        GB_TieBreaker.Enabled = False
        If MI_ViewBasic.Checked Then Call BasicDisplay()
    End Sub

    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click
        ' ClearSelected sets SelectedIndex to -1, and the SelectedIndexChanged handler ignores
        ' that, so no check is flipped here.
        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        ' These four arrays hold the previous tie's replies and accepted picks. Clearing them is
        ' the only reset they get, because Button_ReSetTie_Click leaves them alone.
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()
        NewTieStart = Now
        DapiSpeak("Starting New TieBreaker", 5000)
        NewTieNow = Now
        ' Spins until interval milliseconds have passed since NewTieStart, holding the next
        ' message back. Every wait loop in this class works the same way.
        Do Until NewTieNow.Subtract(NewTieStart).TotalMilliseconds >= interval
            NewTieNow = Now
        Loop
        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True
        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        ' The checklist is frozen for the round so the set of permitted names cannot change while
        ' picks are collected. Button_ReSetTie_Click unfreezes it.
        CheckedListBox1.Enabled = False
        ' Passing 1 suppresses the end-of-list marker, because the prompt follows straight after
        ' the names.
        Call WhoCan(1)
        NewTieStart = Now
        ' Button_GetNumbers_Click searches the chat for this exact text preceded by vbLf, hostname
        ' and ": ". Changing the wording here without changing the search breaks the start point
        ' for replies.
        DapiSpeak("Please ESP " & hostname & " a Number from 1 to 100 now", 5000)
        NewTieNow = Now
        Do Until NewTieNow.Subtract(NewTieStart).TotalMilliseconds >= interval
            NewTieNow = Now
        Loop
    End Sub

    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        Dim picktext As String
        Dim avie As String
        Dim Score As Integer
        Dim listindex As Integer
        GB_TieBreaker.Enabled = False
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' A string of 32678 null characters is handed to DapiGetText together with its length, and
        ' the call returns the text shown in RTB_Temp.
        Dim chatbuffer As Object = New String(vbNullChar, 32678)
        RTB_Temp.Text = DapiGetText(CStr(chatbuffer), Len(chatbuffer), 1500) 'Get our chat Log
        ' A result shorter than 5 characters is treated as a failed read, and nothing is changed.
        If RTB_Temp.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again") ' Somthing went wrong
        Else
            Dim counter As Integer = 1
            ' Finds the last prompt in the log. Example: prompts at 100 and 400 give startposition
            ' 101, then 401, then the next search returns 0 and the loop stops, so only lines
            ' after the latest prompt are read. With no prompt, the whole log is scanned from
            ' position 1.
            Dim position As Integer = InStr(counter, RTB_Temp.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
            Dim startposition As Integer = position + 1
            If position > 0 Then
                Do Until position = 0
                    position = InStr(startposition, RTB_Temp.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
                    If position > 0 Then
                        startposition = position + 1
                    End If
                Loop
            Else
                startposition = 1
            End If
            ' The loop ends when the search start reaches the text end, or when it is 0, which
            ' happens once no further "ESP from " line is found.
            Do Until startposition >= RTB_Temp.TextLength Or startposition <= 0
                position = InStr(startposition, RTB_Temp.Text, vbLf & "ESP from ")
                If position > 0 Then
                    ' After this step position points at the "E" of "ESP from ", which is 9
                    ' characters long. Example: with E at 10 and ": " at 22, the name is Mid(text,
                    ' 19, 3).
                    position = position + 1 '  increment past the vbLf we are looking for.
                    Dim position2 As Integer = InStr(position, RTB_Temp.Text, ": ")
                    If position2 < 1 Then
                        position2 = RTB_Temp.TextLength
                    End If
                    'Hopefully the name is there
                    avie = Mid(RTB_Temp.Text, position + 9, position2 - position - 9)
                    'Now Grab the score (number)
                    startposition = InStr(position2, RTB_Temp.Text, vbLf)
                    ' The number text runs from just after ": " to the next vbLf. That vbLf also
                    ' becomes the start of the search for the next ESP line. A last line with no
                    ' vbLf after it runs to the end of the text, which ends the search.
                    If startposition < 1 Then startposition = RTB_Temp.TextLength + 1
                    picktext = Mid(RTB_Temp.Text, position2 + 2, startposition - position2 - 2)
                    ' MakeNumber keeps only the digits, so "4x2" gives 42. With no digits, or with
                    ' more than an Integer holds, Score is 0, which the range check rejects.
                    If Not Integer.TryParse(MakeNumber(picktext), Score) Then Score = 0
                    If Score > 0 And Score < 101 Then
                        ' GetText and GetTextPick are parallel. A name that replies several times
                        ' keeps one slot, and its latest valid number overwrites the earlier one.
                        ' A new name takes the first empty slot.
                        Dim getindex As Integer = Array.IndexOf(GetText, avie)
                        If getindex = -1 Then
                            getindex = Array.IndexOf(GetText, Nothing)
                            GetText.SetValue(avie, getindex)
                        End If
                        GetTextPick.SetValue(Score, getindex)
                    End If
                Else
                    startposition = 0 ' last one
                End If
            Loop
            'Now - Loop - Add in Pick IF avie is in list
            startposition = 0
            ' Second pass. A reply counts only if its name is in the active table and that name's
            ' checklist item is ticked, or if nothing is ticked at all.
            For startposition = 0 To GetText.Length - 1
                If GetText.GetValue(startposition) <> Nothing Then
                    avie = GetText.GetValue(startposition)
                    position = 0
                    If Array.IndexOf(TBArray(TBAN), avie) > -1 Then
                        listindex = Array.IndexOf(TBArray(TBAN), avie)
                        Dim aviestring As String = CStr(TBArray2(TBAN).GetValue(listindex))
                        listindex = CheckedListBox1.Items.IndexOf(aviestring + " - " + TBArray(TBAN).GetValue(listindex))
                        If CheckedListBox1.GetItemCheckState(listindex) = CheckState.Checked Then 'Check if on list and ticked
                            position = 1
                        End If
                    End If
                    If CheckedListBox1.CheckedItems.Count = 0 Then position = 1 ' No Checked List 
                    If position = 1 Then
                        ' RoundNames and RoundPick are the accepted players and their numbers,
                        ' kept at the same index.
                        position = Array.IndexOf(RoundNames, avie)
                        'We have our avie on the list, get pick and check/update pick
                        RTB_Temp.Text = GetTextPick.GetValue(startposition)
                        If position > -1 Then
                            'They are giving us an update
                            If GetTextPick.GetValue(startposition) <> RoundPick.GetValue(position) Then
                                PickReplyStart = Now
                                If Array.IndexOf(RoundPick, GetTextPick.GetValue(startposition)) > -1 Then
                                    TB_Temp.Text = RoundPick.GetValue(position)
                                    DapiESP(avie, "Your New Pick of " & RTB_Temp.Text & " Has Already been sent in, Your Number is still " & TB_Temp.Text, 5000)
                                Else
                                    RoundPick.SetValue(GetTextPick.GetValue(startposition), position)
                                    DapiESP(avie, "Your Pick has been change to " & RTB_Temp.Text, 5000)
                                End If
                                PickReplyNow = Now
                                Do Until PickReplyNow.Subtract(PickReplyStart).TotalMilliseconds >= interval
                                    PickReplyNow = Now
                                Loop
                            End If
                        Else
                            PickReplyStart = Now
                            'Check it is not a duplicate
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(startposition)) > -1 Then
                                DapiESP(avie, "Your Pick of " & RTB_Temp.Text & " Has Already been sent in, Please pick again", 5000)
                            Else
                                position = Array.IndexOf(RoundNames, Nothing)
                                RoundPick.SetValue(GetTextPick.GetValue(startposition), position)
                                RoundNames.SetValue(avie, position)
                                DapiESP(avie, "Your Pick of " & RTB_Temp.Text & " Has been Accepted", 5000)
                            End If
                            PickReplyNow = Now
                            Do Until PickReplyNow.Subtract(PickReplyStart).TotalMilliseconds >= interval
                                PickReplyNow = Now
                            Loop
                        End If
                    End If
                End If
            Next
            ' Sorts by name and moves the picks along with the names. Empty Nothing slots sort
            ' before any name, and the display loop below skips them.
            Array.Sort(RoundNames, RoundPick)
            RTB_TieBreaker.Clear()
            For startposition = 0 To RoundNames.Length - 1
                If RoundNames.GetValue(startposition) <> Nothing Then
                    avie = RoundNames.GetValue(startposition)
                    RTB_TieBreaker.AppendText(avie & " - ")
                    RTB_TieBreaker.AppendText(RoundPick.GetValue(startposition))
                    RTB_TieBreaker.AppendText(vbCrLf)
                End If
            Next
        End If
        GB_TieBreaker.Enabled = True
    End Sub

    Private Function MakeNumber(ByVal word As String)
        Dim charindex As Integer
        Dim charnumber As Integer
        Dim realnumber As String
        ' Appends each character whose code lies from 48 to 57, the ASCII digits, in order. The
        ' result is an Object: the digit string, or the Integer 0 when there are no digits.
        For charindex = 1 To word.Length ' Search whole string
            charnumber = Asc(Mid(word, charindex, 1))
            ' If numeric
            If charnumber > 47 And charnumber < 58 Then
                realnumber = realnumber & Mid(word, charindex, 1)
            End If
        Next
        If realnumber = "" Then Return 0 Else Return realnumber
    End Function

    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        ' Refreshes RoundNames and RoundPick from the chat before the draw.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim randObj As System.Random = New System.Random
        Dim aa As Integer
        Dim bb As Integer
        Dim hostrnd As Integer
        Dim difference As Integer
        ' GetText and GetTextPick are reused here as scratch for names and distances. The replies
        ' collected by Button_GetNumbers_Click are no longer needed at this point.
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' Next's upper bound is exclusive, so the host draws from 1 to 100.
        hostrnd = randObj.Next(1, 101)
        TB_Temp.Text = hostrnd
        HostPickStart = Now
        DapiSpeak("The Host picks " & TB_Temp.Text, 5000)
        HostPickNow = Now
        Do Until HostPickNow.Subtract(HostPickStart).TotalMilliseconds >= interval
            HostPickNow = Now
        Loop
        For aa = 0 To RoundNames.Length - 1
            If RoundNames.GetValue(aa) <> Nothing Then
                difference = RoundPick.GetValue(aa) - hostrnd
                ' Squaring and taking the root gives the absolute distance. Example: pick 30
                ' against host 42 gives -12, then 144, then 12.
                difference = Math.Sqrt(difference * difference)
                bb = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(aa), bb)
                GetTextPick.SetValue(difference, bb)
            End If
        Next
        ' Sorts by distance with the names following, so players are announced closest first.
        ' Slots with no name are skipped by the loop.
        Array.Sort(GetTextPick, GetText)
        For aa = 0 To GetText.Length - 1
            If GetText.GetValue(aa) <> Nothing Then
                ' The player's own guess is looked up again by name, because the sort changed the
                ' order of the scratch arrays.
                bb = Array.IndexOf(RoundNames, GetText.GetValue(aa))
                TB_Temp.Text = RoundPick.GetValue(bb)
                RTB_Temp.Text = GetTextPick.GetValue(aa)
                HostPickStart = Now
                ' A distance of 0 means an exact match and gets its own message.
                If GetTextPick.GetValue(aa) = 0 Then
                    DapiSpeak(GetText.GetValue(aa) + " Got it Spot On WTG !!", 5000)
                Else
                    DapiSpeak(GetText.GetValue(aa) + " Was '" + RTB_Temp.Text + "' Away, with a guess of " + TB_Temp.Text, 5000)
                End If
                HostPickNow = Now
                Do Until HostPickNow.Subtract(HostPickStart).TotalMilliseconds >= interval
                    HostPickNow = Now
                Loop
            End If
        Next
        HostPickStart = Now
        DapiSpeak(" ++ End of List ++ ", 5000)
        HostPickNow = Now
        Do Until HostPickNow.Subtract(HostPickStart).TotalMilliseconds >= interval
            HostPickNow = Now
        Loop
        GB_TieBreaker.Enabled = True
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' Selecting an item flips its tick, so clicking a name toggles whether that player may
        ' answer. Index -1 means nothing is selected and is ignored.
        If CheckedListBox1.SelectedIndex > -1 Then
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)
            End If
        End If
    End Sub

    Private Function WhoCan(ByVal EndList As Integer)
        GB_TieBreaker.Enabled = False
        Dim iloop As Integer
        ' With ticked items, the header and each ticked name are announced. With none ticked,
        ' everyone may answer.
        If CheckedListBox1.CheckedItems.Count > 0 Then
            WhoCanStart = Now
            DapiSpeak("Only The Following People May Answer", 5000)
            WhoCanNow = Now
            Do Until WhoCanNow.Subtract(WhoCanStart).TotalMilliseconds >= interval
                WhoCanNow = Now
            Loop
            Do Until iloop >= CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(iloop) = CheckState.Checked Then
                    WhoCanStart = Now
                    DapiSpeak(ReturnAvieName(CheckedListBox1.Items.Item(iloop)), 5000)
                    WhoCanNow = Now
                    Do Until WhoCanNow.Subtract(WhoCanStart).TotalMilliseconds >= interval
                        WhoCanNow = Now
                    Loop
                End If
                iloop = iloop + 1
            Loop
            WhoCanStart = Now
            ' Only EndList 0, from Button_ListWhoCanAnswer_Click, ends with the marker. The final
            ' wait runs either way.
            If EndList = 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            End If
            WhoCanNow = Now
            Do Until WhoCanNow.Subtract(WhoCanStart).TotalMilliseconds >= interval
                WhoCanNow = Now
            Loop
        Else
            WhoCanStart = Now
            DapiSpeak("Everyone May Answer", 5000)
            WhoCanNow = Now
            Do Until WhoCanNow.Subtract(WhoCanStart).TotalMilliseconds >= interval
                WhoCanNow = Now
            Loop
        End If
        GB_TieBreaker.Enabled = True
    End Function

    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click
        ' Picks are refreshed first, so a reply already sent counts as answered.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim iloop As Integer
        Dim needsmore As Integer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            NeedsToAnswerStart = Now
            DapiSpeak("Checking Who Still needs to Send in a Number", 5000)
            NeedsToAnswerNow = Now
            Do Until NeedsToAnswerNow.Subtract(NeedsToAnswerStart).TotalMilliseconds >= interval
                NeedsToAnswerNow = Now
            Loop
            Do Until iloop >= CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(iloop) = CheckState.Checked Then
                    ' A ticked player still needs to answer when their name is not yet in
                    ' RoundNames.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items.Item(iloop))) = -1 Then
                        needsmore = 1
                        NeedsToAnswerStart = Now
                        DapiSpeak(ReturnAvieName(CheckedListBox1.Items.Item(iloop)), 5000)
                        NeedsToAnswerNow = Now
                        Do Until NeedsToAnswerNow.Subtract(NeedsToAnswerStart).TotalMilliseconds >= interval
                            NeedsToAnswerNow = Now
                        Loop
                    End If
                End If
                iloop = iloop + 1
            Loop
            NeedsToAnswerStart = Now
            If needsmore > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Sent in a Number", 5000)
            End If
            NeedsToAnswerNow = Now
            Do Until NeedsToAnswerNow.Subtract(NeedsToAnswerStart).TotalMilliseconds >= interval
                NeedsToAnswerNow = Now
            Loop
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        ' Pick Number is enabled once this check has run, even when no names are ticked.
        Button_PickNumber.Enabled = True
    End Sub

    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        ' Returns the panel to its pre-start state so the checklist can be edited and Start Tie
        ' pressed again. The round arrays are cleared by Start Tie, not here.
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CheckedListBox1.Enabled = True
        Button_StartTie.Enabled = True
    End Sub

    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        Call WhoCan(0)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Same missing-name test as Button_NeedsToAnswer_Click, but each missing player gets a
        ' private reminder through DapiESP instead of a public announcement.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim iloop As Integer
        Dim needsmore As Integer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            Do Until iloop >= CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(iloop) = CheckState.Checked Then
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items.Item(iloop))) = -1 Then
                        needsmore = 1
                        PickReminderStart = Now
                        DapiESP(ReturnAvieName(CheckedListBox1.Items.Item(iloop)), "TieBreaker - Please ESP me a Number between 1 & 100", 5000)
                        PickReminderNow = Now
                        Do Until PickReminderNow.Subtract(PickReminderStart).TotalMilliseconds >= interval
                            PickReminderNow = Now
                        Loop
                    End If
                End If
                iloop = iloop + 1
            Loop
            If needsmore <> 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    Private Function ReturnAvieName(ByVal aviename As String)
        Dim aa As Integer
        ' Returns the text after the first " - ". Example: "12 - Bob" has " - " at 3, so Mid
        ' starts at 6 and gives "Bob".
        aa = InStr(aviename, " - ")
        Return Mid(aviename, aa + 3)
    End Function

    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim iloop As Integer
        Dim needsmore As Integer
        Dim avie As String

        If CheckedListBox1.CheckedItems.Count > 0 Then
            AutoFillStart = Now
            DapiSpeak("Checking Who Hasn't Sent in a Number & AutoGenerating", 5000)
            AutoFillNow = Now
            Do Until AutoFillNow.Subtract(AutoFillStart).TotalMilliseconds >= interval
                AutoFillNow = Now
            Loop
            Do Until iloop >= CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(iloop) = CheckState.Checked Then
                    avie = ReturnAvieName(CheckedListBox1.Items.Item(iloop))
                    If Array.IndexOf(RoundNames, avie) = -1 Then
                        needsmore = 1
                        AutoFillStart = Now
                        ' The random number is stored before the announcement, so the player then
                        ' counts as answered.
                        Call AutoGenPic(avie)
                        DapiSpeak(avie & " Has not answered and a Number has been randomly picked for them", 5000)
                        AutoFillNow = Now
                        Do Until AutoFillNow.Subtract(AutoFillStart).TotalMilliseconds >= interval
                            AutoFillNow = Now
                        Loop
                    End If
                End If
                iloop = iloop + 1
            Loop
            AutoFillStart = Now
            If needsmore > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Already Sent in a Number", 5000)
            End If
            AutoFillNow = Now
            Do Until AutoFillNow.Subtract(AutoFillStart).TotalMilliseconds >= interval
                AutoFillNow = Now
            Loop
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        ' Sorts and redraws the list the same way as Button_GetNumbers_Click. This runs even when
        ' no names are ticked.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        For iloop = 0 To RoundNames.Length - 1
            If RoundNames.GetValue(iloop) <> Nothing Then
                avie = RoundNames.GetValue(iloop)
                RTB_TieBreaker.AppendText(avie & " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(iloop))
                RTB_TieBreaker.AppendText(vbCrLf)
            End If
        Next
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    Private Function AutoGenPic(ByVal Avie As String)
        Dim pickt As Integer
        Dim index As Integer
        ' Redraws from 1 to 100 until the number is not already in RoundPick, which keeps picks
        ' unique. The loop only ends once an unused number comes up.
        pickt = randObj.Next(1, 101)
        Do Until Array.IndexOf(RoundPick, pickt) < 0
            pickt = randObj.Next(1, 101)
        Loop
        ' The name and number go into the first empty slot, at the same index in both arrays.
        index = Array.IndexOf(RoundNames, Nothing)
        RoundNames.SetValue(Avie, index)
        RoundPick.SetValue(pickt, index)
    End Function
End Class
