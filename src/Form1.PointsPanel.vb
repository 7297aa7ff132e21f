' Keeps three parallel name and score tallies: round (myarround/myarround2), day
' (myarrday/myarrday2) and month (myarrmonth/myarrmonth2). In each pair, the name at an index owns
' the score at the same index, and a Nothing name marks a free slot. Three view buttons choose the
' active tally by disabling their own button, and the add, change, say and move handlers act only
' on the tally whose button is disabled. Edits either add to a score or replace it, pass a message
' with the old and new value to DapiSpeak, and then call ReSort_Points. Moving folds round into
' day and day into month by name, then clears the source arrays so their slots become free.
' Reading walks the matching rich text box line by line, holding each line for at least interval
' milliseconds, and the load and save buttons pass a chosen path to loadpointsfile or
' savePointsfile.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timestamps for pacing speech: each Start is taken before a line is said, and its Now is read
    ''' again until the delay has passed. RoundPoints times the round reading, DayPoints the day
    ''' reading, MonthPoints the month reading, and WeekByWeekAdded stamps each week-by-week entry.
    ''' </summary>
    Dim RoundPointsStart, DayPointsStart, MonthPointsStart, WeekByWeekAdded, PickReminderStart, ClosedRegsStart, FirstSpinStart As DateTime
    ''' <summary>
    ''' Paired with the Start stamps above: each is re-read from Now inside a wait loop until its
    ''' span from the matching Start reaches interval.
    ''' </summary>
    Dim RoundPointsNow, DayPointsNow, MonthPointsNow As DateTime
    Dim MacroLineStart, DrawStart, AnnounceStart, NewTieStart, PickReplyStart, HostPickStart, WhoCanStart As DateTime
    Dim NeedsToAnswerStart, AutoFillStart, ListTopStart, AskForRegsStart, RegAcceptedStart, CheckHoldsStart As DateTime
    Dim MacroLineNow, DrawNow, AnnounceNow, NewTieNow, PickReplyNow, HostPickNow, WhoCanNow, NeedsToAnswerNow As DateTime
    Dim PickReminderNow, AutoFillNow, ListTopNow, AskForRegsNow, RegAcceptedNow, CheckHoldsNow, HoldsReminderNow As DateTime

#Region "Manual Adding of Points"


    ''' <summary>
    ''' Adds the NUD_manualadd amount to the day score of the name typed in tb_pointsmanual, or
    ''' creates a day entry with that amount if the name is absent. For example, a day score of 7
    ''' plus 3 becomes 10, and the message reads from 7 to 10. No result is ever set, so callers get
    ''' Nothing.
    ''' </summary>
    Private Function Manual_add_score_day()
        If tb_pointsmanual.Text <> "" Then
            Dim iFoundInArray As Integer
            ' Array.IndexOf uses exact, case-sensitive string equality, so ann and Ann become
            ' separate entries.
            iFoundInArray = Array.IndexOf(myarrday, tb_pointsmanual.Text)
            If iFoundInArray > -1 Then
                ' Convert.ToInt32 rounds a fractional Decimal to the nearest even integer, so 2.5
                ' becomes 2 and 3.5 becomes 4.
                Dim pointsdone As Integer = Convert.ToInt32(NUD_manualadd.Value)
                Dim previousscore As Integer = CInt(myarrday2.GetValue(iFoundInArray))
                pointsdone = pointsdone + previousscore
                Dim NewPoints As String = pointsdone
                Dim PPoints As String = previousscore
                Dim ptext As String = "Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & PPoints & " to " & NewPoints
                DapiSpeak(ptext, 5000)
                myarrday2.SetValue(pointsdone, iFoundInArray)
            Else
                ' When the name is not found, the first Nothing slot becomes the new entry, which
                ' keeps name and score at the same index in both arrays. With no free slot,
                ' IndexOf returns -1 and SetValue throws.
                iFoundInArray = Array.IndexOf(myarrday, Nothing)
                myarrday.SetValue(tb_pointsmanual.Text, iFoundInArray)
                Dim pointsdone As Integer = Convert.ToInt32(NUD_manualadd.Value)
                myarrday2.SetValue(pointsdone, iFoundInArray)
                Dim NewPoints As String = pointsdone
                Dim ptext As String = tb_pointsmanual.Text & " Has been Manually added to Today with " & NewPoints & " Points"
                DapiSpeak(ptext, 5000)
            End If
            ' Runs after either branch so the changed tally is re-sorted. It is not reached when
            ' the text box is empty.
            ReSort_Points()

        Else
            MsgBox("No Avatar Selected")
        End If
    End Function

    ''' <summary>
    ''' Month version of Manual_add_score_day with the same add-or-create logic and free-slot rule.
    ''' For example, a month score of 40 plus 5 gives 45.
    ''' </summary>
    Private Function Manual_add_month()
        If tb_pointsmanual.Text <> "" Then
            Dim iFoundInArray As Integer
            iFoundInArray = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
            If iFoundInArray > -1 Then
                Dim pointsdone As Integer = Convert.ToInt32(NUD_manualadd.Value)
                Dim previousscore As Integer = CInt(myarrmonth2.GetValue(iFoundInArray))
                pointsdone = pointsdone + previousscore
                Dim NewPoints As String = pointsdone
                Dim PPoints As String = previousscore
                Dim ptext As String = "The Monthly Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & PPoints & " to " & NewPoints
                DapiSpeak(ptext, 5000)
                myarrmonth2.SetValue(pointsdone, iFoundInArray)
            Else
                iFoundInArray = Array.IndexOf(myarrmonth, Nothing)
                myarrmonth.SetValue(tb_pointsmanual.Text, iFoundInArray)
                Dim pointsdone As Integer = Convert.ToInt32(NUD_manualadd.Value)
                myarrmonth2.SetValue(pointsdone, iFoundInArray)
                Dim NewPoints As String = pointsdone
                Dim ptext As String = tb_pointsmanual.Text & " Has been Manually added to The Monthly Score with " & NewPoints & " Points"
                DapiSpeak(ptext, 5000)
            End If
            ReSort_Points()

        Else
            MsgBox("No Avatar Selected")
        End If


    End Function

    ''' <summary>
    ''' Routes to the add method of whichever tally view is active, found by its view button being
    ''' disabled. After the week-by-week view is chosen, no view button is disabled, so nothing is
    ''' added. The button stays disabled while the call runs.
    ''' </summary>
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click
        Button_addpoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            Manual_add_round()
        End If
        If Button_pointsday.Enabled = False Then
            Manual_add_score_day()
        End If
        If Button_pointsmonth.Enabled = False Then
            Manual_add_month()
        End If
        Button_addpoints.Enabled = True
    End Sub



#End Region
#Region "Change Points"

    ''' <summary>
    ''' Replaces the round score of the name chosen in CB_Pointsround with NUD_pointschange, rather
    ''' than adding to it. For example, a score of 12 set to 8 is reported as changed from 12 to 8.
    ''' A name missing from the round array is ignored, but ReSort_Points still runs.
    ''' </summary>
    Private Function ChangeRoundScore()
        Dim myuser As String = CB_Pointsround.Text
        Dim iFoundInArray As Integer
        ' Pick Avatar is treated as the no-selection text and skips the whole change, including
        ' the re-sort.
        If CB_Pointsround.Text <> "Pick Avatar" Then
            iFoundInArray = Array.IndexOf(myarround, myuser)
            If iFoundInArray > -1 Then
                Dim newpoints As Integer = Convert.ToInt32(NUD_pointschange.Value)
                Dim NewPoints2 As String = newpoints
                ' Read before the overwrite so the message carries the old score.
                Dim PreviousScore As String = myarround2.GetValue(iFoundInArray)
                Dim ptext As String = "This Rounds Points for " + myuser + " have been Manually Changed from " & PreviousScore & " to " & NewPoints2
                DapiSpeak(ptext, 5000)
                myarround2.SetValue(newpoints, iFoundInArray)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Day counterpart of ChangeRoundScore, keyed by CB_Pointsday and the day arrays.
    ''' </summary>
    Private Function ChangeDayScore()
        Dim myuser As String = CB_Pointsday.Text
        Dim iFoundInArray As Integer
        If CB_Pointsday.Text <> "Pick Avatar" Then
            iFoundInArray = Array.IndexOf(myarrday, myuser)
            If iFoundInArray > -1 Then
                Dim newpoints As Integer = Convert.ToInt32(NUD_pointschange.Value)
                Dim NewPoints2 As String = newpoints
                Dim PreviousScore As String = myarrday2.GetValue(iFoundInArray)
                Dim ptext As String = "Todays Points for " + myuser + " have been Manually Changed from " & PreviousScore & " to " & NewPoints2
                DapiSpeak(ptext, 5000)
                myarrday2.SetValue(newpoints, iFoundInArray)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Month counterpart of ChangeRoundScore, keyed by CB_Pointsmonth and the month arrays.
    ''' </summary>
    Private Function ChangeMonthScore()
        Dim myuser As String = CB_Pointsmonth.Text
        Dim iFoundInArray As Integer
        If CB_Pointsmonth.Text <> "Pick Avatar" Then
            iFoundInArray = Array.IndexOf(myarrmonth, myuser)
            If iFoundInArray > -1 Then
                Dim newpoints As Integer = Convert.ToInt32(NUD_pointschange.Value)
                Dim NewPoints2 As String = newpoints
                Dim PreviousScore As String = myarrmonth2.GetValue(iFoundInArray)
                Dim ptext As String = "The Monthly Points for " + myuser + " have been Manually Changed from " & PreviousScore & " to " & NewPoints2
                DapiSpeak(ptext, 5000)
                myarrmonth2.SetValue(newpoints, iFoundInArray)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Same routing as Button_addpoints_Click, but it calls the replace-style change methods
    ''' instead.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click
        Button_changepoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            ChangeRoundScore()
        End If
        If Button_pointsday.Enabled = False Then
            ChangeDayScore()
        End If
        If Button_pointsmonth.Enabled = False Then
            ChangeMonthScore()
        End If
        Button_changepoints.Enabled = True
    End Sub

#End Region
#Region "Display of Points"

    ''' <summary>
    ''' Loads the chosen name's current round score into NUD_pointschange, so a following change
    ''' starts from the existing value. A score outside the control's Minimum to Maximum range makes
    ''' the assignment throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub CB_Pointsround_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged
        If CB_Pointsround.Text <> "Pick Avatar" Then
            Dim IndexPosound As Integer
            Dim myuser As String = CB_Pointsround.Text
            IndexPosound = Array.IndexOf(myarround, myuser)
            If IndexPosound > -1 Then
                Dim ipoint2 As Integer = myarround2.GetValue(IndexPosound)
                NUD_pointschange.Value = ipoint2
            End If
        End If
    End Sub

    ''' <summary>
    ''' All three combo boxes share NUD_pointschange, so the last selection made in any of them sets
    ''' its value.
    ''' </summary>
    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged
        Dim IndexPosday As Integer
        If CB_Pointsday.Text <> "Pick Avatar" Then
            Dim myuser As String = CB_Pointsday.Text
            IndexPosday = Array.IndexOf(myarrday, myuser)
            If IndexPosday > -1 Then
                Dim ipoint2 As Integer = myarrday2.GetValue(IndexPosday)
                NUD_pointschange.Value = ipoint2
            End If
        End If

    End Sub

    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged
        Dim IndexPosmonth As Integer
        If CB_Pointsmonth.Text <> "Pick Avatar" Then
            Dim myuser As String = CB_Pointsmonth.Text
            IndexPosmonth = Array.IndexOf(myarrmonth, myuser)
            If IndexPosmonth > -1 Then
                Dim ipoint2 As Integer = myarrmonth2.GetValue(IndexPosmonth)
                NUD_pointschange.Value = ipoint2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the round view. Its own button is disabled, which is the flag the add, change, say
    ''' and move handlers test, and the other view buttons are enabled. button_movepoints is blanked
    ''' and disabled here.
    ''' </summary>
    Private Sub Button_pointsround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsround.Click
        rtb_pointsround.BringToFront()
        CB_Pointsround.BringToFront()
        CB_Pointsround.Enabled = True
        Button_pointsround.Enabled = False
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
    End Sub

    ''' <summary>
    ''' Selects the day view. This is the only view that offers button_movepoints, labelled for
    ''' moving the day totals into the month.
    ''' </summary>
    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click
        rtb_pointsday.BringToFront()
        CB_Pointsday.BringToFront()
        CB_Pointsday.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = False
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        button_movepoints.Text = "Add to Month"
        button_movepoints.Enabled = True
    End Sub

    ''' <summary>
    ''' Selects the month view. There is no later tally to move into, so button_movepoints is turned
    ''' off.
    ''' </summary>
    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click
        rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        CB_Pointsmonth.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        Button_pointsWBW.Enabled = True
    End Sub

    ''' <summary>
    ''' The week-by-week view enables all three tally buttons, so none of the add, change, say or
    ''' move handlers has a target while it is shown. All three combo boxes are also disabled.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click
        RTB_weekbyweek.BringToFront()
        CB_Pointsmonth.Enabled = False
        CB_Pointsday.Enabled = False
        CB_Pointsround.Enabled = False
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
    End Sub

#End Region
#Region "Speak Points Rounds,Daily,Monthly,WBW"

    ''' <summary>
    ''' Passes a round header and then each line of rtb_pointsround to DapiSpeak, waiting at least
    ''' interval milliseconds from the start of each call before the next, and ends with an end
    ''' marker. If DapiIsVZThere returns false, only a message box appears. Text shorter than 4
    ''' characters counts as no results, and TB_NoWinners.Text is passed instead.
    ''' </summary>
    Private Function say_roundpoints()

        Dim myarrpoints As String
        Dim i As Integer = 1
        Dim marky As Integer
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            If rtb_pointsround.TextLength < 4 Then
                DapiSpeak(TB_NoWinners.Text, 5000)
            Else
                RoundPointsStart = Now
                Dim roundtext As String = "Points For Round " + RoundNumber.ToString
                DapiSpeak(roundtext, 5000)
                RoundPointsNow = Now
                Dim ts As TimeSpan = RoundPointsNow.Subtract(RoundPointsStart)
                ' Busy-waits on Now, which holds the calling thread, so the form does not respond
                ' until the whole list is done. Time spent inside DapiSpeak counts toward the
                ' wait.
                While ts.TotalMilliseconds < interval
                    RoundPointsNow = Now
                    ts = RoundPointsNow.Subtract(RoundPointsStart)
                End While
                ' Walks 1-based positions, and each pass takes the text from i up to the next
                ' vbLf. For example, Bob 5 + vbLf + Ann 3 + vbLf (length 12) gives marky 6 and Bob
                ' 5, then i 7, marky 12 and Ann 3, then i 13 ends the loop.
                While i < (rtb_pointsround.TextLength)
                    RoundPointsStart = Now
                    ' Every line, including the last, must end in vbLf. With no line feed left,
                    ' InStr returns 0, the length marky - i goes negative, and Mid throws.
                    marky = InStr(i, rtb_pointsround.Text, vbLf, vbBinaryCompare)
                    myarrpoints = Mid(rtb_pointsround.Text, i, marky - i)
                    DapiSpeak(myarrpoints, 5000)
                    RoundPointsNow = Now
                    ts = RoundPointsNow.Subtract(RoundPointsStart)
                    While ts.TotalMilliseconds < interval
                        RoundPointsNow = Now
                        ts = RoundPointsNow.Subtract(RoundPointsStart)
                    End While
                    ' Steps past the line feed to the first character of the next line.
                    i = marky + 1
                End While
                myarrpoints = " ++ End of Points ++ "
                DapiSpeak(myarrpoints, 5000)
            End If
        End If
    End Function

    ''' <summary>
    ''' Same line-by-line reading as say_roundpoints, applied to rtb_pointsday. Here an empty box
    ''' shows an error box instead of speaking, and Button_TieBreaker is enabled before reading
    ''' starts.
    ''' </summary>
    Private Function say_daypoints()
        Dim myarrpoints As String
        Dim i As Integer = 1
        Dim marky As Integer
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            If rtb_pointsday.TextLength < 4 Then
                MsgBox("Error, No Points to Say")
            Else
                Button_TieBreaker.Enabled = True
                DayPointsStart = Now
                Dim daytext As String = "Points For Today"
                DapiSpeak(daytext, 5000)
                DayPointsNow = Now
                Dim ts As TimeSpan = DayPointsNow.Subtract(DayPointsStart)
                While ts.TotalMilliseconds < interval
                    DayPointsNow = Now
                    ts = DayPointsNow.Subtract(DayPointsStart)
                End While
                While i < (rtb_pointsday.TextLength)
                    DayPointsStart = Now
                    marky = InStr(i, rtb_pointsday.Text, vbLf, vbBinaryCompare)
                    myarrpoints = Mid(rtb_pointsday.Text, i, marky - i)
                    DapiSpeak(myarrpoints, 5000)
                    DayPointsNow = Now
                    ts = DayPointsNow.Subtract(DayPointsStart)
                    While ts.TotalMilliseconds < interval
                        DayPointsNow = Now
                        ts = DayPointsNow.Subtract(DayPointsStart)
                    End While
                    i = marky + 1
                End While
                myarrpoints = " ++ End of Points ++ "
                DapiSpeak(myarrpoints, 5000)
            End If
        End If
    End Function

    ''' <summary>
    ''' Month version of the same reading, with its own header text and the same empty-box error.
    ''' </summary>
    Private Function say_monthpoints()
        Dim myarrpoints As String
        Dim i As Integer = 1
        Dim marky As Integer
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            If rtb_pointsmonth.TextLength < 4 Then
                MsgBox("Error, No Points to Say")
            Else
                MonthPointsStart = Now
                Dim monthtext As String = "Total Points for this Month"
                DapiSpeak(monthtext, 5000)
                MonthPointsNow = Now
                Dim ts As TimeSpan = MonthPointsNow.Subtract(MonthPointsStart)
                While ts.TotalMilliseconds < interval
                    MonthPointsNow = Now
                    ts = MonthPointsNow.Subtract(MonthPointsStart)
                End While
                While i < (rtb_pointsmonth.TextLength)
                    MonthPointsStart = Now
                    marky = InStr(i, rtb_pointsmonth.Text, vbLf, vbBinaryCompare)
                    myarrpoints = Mid(rtb_pointsmonth.Text, i, marky - i)
                    DapiSpeak(myarrpoints, 5000)
                    MonthPointsNow = Now
                    ts = MonthPointsNow.Subtract(MonthPointsStart)
                    While ts.TotalMilliseconds < interval
                        MonthPointsNow = Now
                        ts = MonthPointsNow.Subtract(MonthPointsStart)
                    End While
                    i = marky + 1
                End While
                myarrpoints = " ++ End of Points ++ "
                DapiSpeak(myarrpoints, 5000)
            End If
        End If
    End Function


    ''' <summary>
    ''' Calls the reader for the active view. The button stays disabled for the whole blocking read.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        Button_saypoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            say_roundpoints()
        End If
        If Button_pointsday.Enabled = False Then
            say_daypoints()
        End If
        If Button_pointsmonth.Enabled = False Then
            say_monthpoints()

        End If
        Button_saypoints.Enabled = True
    End Sub
#End Region
#Region "Points Add to List Users from Round to Day Changes Rounds to Locked"


    ''' <summary>
    ''' Moves points from the active view's tally into the next one, then clicks the next view's
    ''' button so that view is shown.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        If Button_pointsround.Enabled = False Then
            round_to_day()
            Button_pointsday.PerformClick()
        ElseIf Button_pointsday.Enabled = False Then
            Day_to_month()
            Button_pointsmonth.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, folds every named round entry into the day tally. An existing day name gets the
    ''' round score added (round 4 plus day 10 gives 14), and a new name takes the first free day
    ''' slot. The round arrays are then cleared, so their slots read as Nothing and are free for the
    ''' next round.
    ''' </summary>
    Private Function round_to_day()
        If MsgBox("Are You Sure you want to Move the Points to the Daily Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim i As Integer
            i = 0
            While i < myarround.Length
                ' tb_pointsmanual is reused as scratch for the current name, so anything typed
                ' there is overwritten and left empty at the end.
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarround.GetValue(i)
                ' Cleared slots hold Nothing, which the text box shows as empty, so those slots
                ' are skipped.
                If tb_pointsmanual.Text <> "" Then
                    Dim iFoundInArray As Integer
                    iFoundInArray = Array.IndexOf(myarrday, tb_pointsmanual.Text)
                    If iFoundInArray > -1 Then
                        Dim currentround As Integer = CInt(myarround2.GetValue(i))
                        Dim previousscore As Integer = CInt(myarrday2.GetValue(iFoundInArray))
                        currentround = currentround + previousscore
                        myarrday2.SetValue(currentround, iFoundInArray)
                    Else
                        iFoundInArray = Array.IndexOf(myarrday, Nothing)
                        myarrday.SetValue(tb_pointsmanual.Text, iFoundInArray)
                        Dim currentround As Integer = CInt(myarround2.GetValue(i))
                        myarrday2.SetValue(currentround, iFoundInArray)
                    End If
                End If
                i = i + 1
            End While
            tb_pointsmanual.Clear()
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Same merge as round_to_day, but with no confirmation and without clearing the round arrays.
    ''' Running it twice on the same round therefore adds those scores to the day tally twice.
    ''' </summary>
    Private Function roundtoday2()
        Dim i As Integer
        i = 0
        While i < myarround.Length
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(i)
            If tb_pointsmanual.Text <> "" Then
                Dim iFoundInArray As Integer
                iFoundInArray = Array.IndexOf(myarrday, tb_pointsmanual.Text)
                If iFoundInArray > -1 Then
                    Dim currentround As Integer = CInt(myarround2.GetValue(i))
                    Dim previousscore As Integer = CInt(myarrday2.GetValue(iFoundInArray))
                    currentround = currentround + previousscore
                    myarrday2.SetValue(currentround, iFoundInArray)
                Else
                    iFoundInArray = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(tb_pointsmanual.Text, iFoundInArray)
                    Dim currentround As Integer = CInt(myarround2.GetValue(i))
                    myarrday2.SetValue(currentround, iFoundInArray)
                End If
            End If
            i = i + 1

        End While
        tb_pointsmanual.Clear()
        ReSort_Points()
    End Function

    ''' <summary>
    ''' After a Yes, records the day text in the week-by-week log, then merges each day entry into
    ''' the month tally by name. An existing month score is increased (day 6 plus month 30 gives
    ''' 36), and a new name takes a free month slot. The day arrays are then cleared.
    ''' </summary>
    Private Function Day_to_month()
        If MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim i As Integer
            ' More than 3 characters is treated as having day results. With fewer, nothing is
            ' logged, but the merge below still runs.
            If rtb_pointsday.TextLength > 3 Then
                WeekByWeekAdded = Now
                RTB_weekbyweek.AppendText("=========Week by Week Points============")
                RTB_weekbyweek.AppendText(vbNewLine)
                ' The timestamp is concatenated, so it uses the current culture's default date and
                ' time format.
                RTB_weekbyweek.AppendText("====== Added on " & WeekByWeekAdded & " ======")
                RTB_weekbyweek.AppendText(vbNewLine)
                RTB_weekbyweek.AppendText(rtb_pointsday.Text)
            End If
            ' Scans the whole array rather than stopping at the first Nothing, so entries after a
            ' gap are still moved.
            For i = 0 To myarrday.Length - 1 Step 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrday.GetValue(i)
                If tb_pointsmanual.Text <> "" Then
                    Dim iFoundInArray As Integer
                    iFoundInArray = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
                    If iFoundInArray > -1 Then
                        Dim currentround As Integer = CInt(myarrday2.GetValue(i))
                        Dim previousscore As Integer = CInt(myarrmonth2.GetValue(iFoundInArray))
                        currentround = currentround + previousscore
                        myarrmonth2.SetValue(currentround, iFoundInArray)
                    Else
                        iFoundInArray = Array.IndexOf(myarrmonth, Nothing)
                        myarrmonth.SetValue(tb_pointsmanual.Text, iFoundInArray)
                        Dim currentround As Integer = CInt(myarrday2.GetValue(i))
                        myarrmonth2.SetValue(currentround, iFoundInArray)
                    End If
                End If
            Next
            tb_pointsmanual.Clear()
            ' Clearing after the merge frees all day slots for the next day's entries.
            Array.Clear(myarrday, 0, myarrday.Length)
            Array.Clear(myarrday2, 0, myarrday2.Length)
            ReSort_Points()
        End If
    End Function

#End Region
#Region "Save and Load Point Files"

    ''' <summary>
    ''' Shows an open dialog filtered to .hps files and passes the chosen path to loadpointsfile.
    ''' </summary>
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click
        Dim MyFileToLoad As New OpenFileDialog
        MyFileToLoad.DefaultExt = "*.hps"
        MyFileToLoad.Filter = "Fenbedex's Points Files|*.hps"
        ' And evaluates both sides, unlike AndAlso. FileName is an empty string when nothing was
        ' chosen, so the length test does not fail.
        If MyFileToLoad.ShowDialog = System.Windows.Forms.DialogResult.OK And (MyFileToLoad.FileName.Length > 0) Then
            loadpointsfile(MyFileToLoad.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Save counterpart of the load button, passing the chosen path to savePointsfile. The dialog's
    ''' default OverwritePrompt asks before an existing file is chosen.
    ''' </summary>
    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim MyFiletoSave As New SaveFileDialog
        MyFiletoSave.DefaultExt = "*.hps"
        MyFiletoSave.Filter = "Fenbedex's Points Files|*.hps"
        If MyFiletoSave.ShowDialog = System.Windows.Forms.DialogResult.OK And (MyFiletoSave.FileName.Length > 0) Then
            savePointsfile(MyFiletoSave.FileName)
        End If
    End Sub

#End Region

End Class
