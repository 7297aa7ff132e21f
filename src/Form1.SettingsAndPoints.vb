' Loads and saves the host's settings and the avatar points tables for this form. On load the form
' wires its control arrays, starts Dapi, restores the macros and settings files from the start-up
' folder held in recoverpath, and picks a display mode. Settings and points files are plain text
' built in a hidden rich text box as "key = value" lines, and they are read back by searching for
' each key after a line feed. Points live in three pairs of parallel arrays, one holding names and
' one holding scores, for the round, day and month. ReSort_Points ranks these pairs, redraws the
' lists and rewrites the recovery points file, so loading points or adding points manually always
' ends in a save.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters here. SetControlArray must fill PayOuts before LoadSettings reads
    ''' it, and recoverpath must be set before any file path is built. The round label is written
    ''' last, so it shows the round count that the settings file restored.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call SetControlArray()
        Me.Group_regular.BringToFront()
        Me.Text = Me.Text & " " & version_no
        Call DapiStart("HPokerSHost")
        ' recoverpath is the working directory at start-up. It is the folder for the macros,
        ' settings and points recovery files.
        recoverpath = CurDir()
        ' Index 3 is only the default for both speed lists. LoadSettings replaces it when the
        ' settings file has "Text Speed" or "ESP Speed" lines.
        Me.delay_num.SelectedIndex = 3
        Me.ESPdelay_num.SelectedIndex = 3
        If File.Exists(recoverpath & "\PokerSlotsHost.file") Then
            Call LoadMacrosFromfile(recoverpath & "\PokerSlotsHost.file")
        Else
            ' When no macros file exists, one is written from the current state and then loaded,
            ' so the rest of start-up follows the same path as when the file is present.
            Call SaveMacrostofile(recoverpath & "\PokerSlotsHost.file")
            Call LoadMacrosFromfile(recoverpath & "\PokerSlotsHost.file")
        End If
        If File.Exists(recoverpath & "\PokerSlotsHost.sof") Then
            Call LoadSettings()
        Else
            Call NormalDisplay()
        End If
        Me.Label_RoundNumber.Text = "Round 0 of " & Me.NUD_NumberOfRounds.Value.ToString
    End Sub
    ''' <summary>
    ''' Pairs with the DapiStart call in Form1_Load.
    ''' </summary>
    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        DapiStop()

    End Sub
    ''' <summary>
    ''' Builds the whole settings file in RTB_Temp as one "key = value" line per setting, each ended
    ''' by a line feed, then overwrites the file. With no name given it writes the default .sof file
    ''' in recoverpath.
    ''' </summary>
    Private Function SaveSettings(Optional ByVal filename As String = "") As Object
        Dim i, X As Integer

        If filename = "" Then filename = recoverpath & "\PokerSlotsHost.sof"
        Me.RTB_Temp.Text = "PokerSlots Hoster Settings File" & vbLf
        ' Writes one line per payout, PayOuts0 to PayOuts10. This relies on SetControlArray having
        ' filled all eleven slots.
        For X = 0 To 10
            Me.RTB_Temp.AppendText("PayOuts" & X.ToString & " = " & PayOuts(X).Value.ToString & vbLf)
        Next
        Me.RTB_Temp.AppendText("Activation Cost = " & Me.NUD_ActivationCost.Value.ToString & vbLf)
        Me.RTB_Temp.AppendText("Starting Credit = " & Me.NUD_StartCredit.Value.ToString & vbLf)
        i = Me.delay_num.SelectedIndex
        Call Me.RTB_Temp.AppendText("Text Speed = " & i.ToString & vbLf)
        i = Me.ESPdelay_num.SelectedIndex
        Call Me.RTB_Temp.AppendText("ESP Speed = " & i.ToString & vbLf)
        Call Me.RTB_Temp.AppendText("No Of Rounds = " & Me.NUD_NumberOfRounds.Value.ToString & vbLf)
        Call Me.RTB_Temp.AppendText("Close at Round = " & Me.NUD_CloseAtRound.Value.ToString & vbLf)
        Call Me.RTB_Temp.AppendText("List Top # = " & Me.NUD_ListTopPlayers.Value.ToString & vbLf)
        Call Me.RTB_Temp.AppendText("Chance of a Joker = " & Me.NUD_ChanceOfJoker.Value.ToString & vbLf)
        Call Me.RTB_Temp.AppendText("CountDown = " & Me.NUD_Countdown.Value.ToString & vbLf)
        ' CheckState.ToString gives "Checked", "Unchecked" or "Indeterminate". LoadSettings only
        ' matches "Checked", so the other two states both load as off.
        Call Me.RTB_Temp.AppendText("Always On Top = " & Me.CB_AlwaysOnTop.CheckState.ToString() & vbLf)
        Call Me.RTB_Temp.AppendText("Custom NoWinners = " & Me.TB_NoWinners.Text & vbLf)
        ' Boolean.ToString gives "True" or "False". LoadSettings looks only for "True".
        Call Me.RTB_Temp.AppendText("Basic View = " & Me.MI_ViewBasic.Checked.ToString() & vbLf)

        Call Me.RTB_Temp.SaveFile((filename), RichTextBoxStreamType.PlainText)

    End Function
    ''' <summary>
    ''' Reads the settings file back into the controls. A key that is missing leaves its control as
    ''' it was. Every match includes the preceding line feed, so keys only match at the start of a
    ''' line, and the header line can never match.
    ''' </summary>
    Private Function LoadSettings(Optional ByVal filename As String = "") As Object
        Dim si, oi, X As Integer

        If filename = "" Then filename = recoverpath & "\PokerSlotsHost.sof"
        Call Me.RTB_Temp.LoadFile(filename, RichTextBoxStreamType.PlainText)
        ' The trailing line feed lets the value search always find an end for the last line.
        ' Without it, oi would be 0 and the length oi - si would be negative.
        If Not Me.RTB_Temp.Text.EndsWith(vbLf) Then Me.RTB_Temp.AppendText(vbLf)
        For X = 0 To 10
            ' The trailing " = " keeps "PayOuts1" from matching the "PayOuts10" line.
            si = InStr(Me.RTB_Temp.Text, vbLf & "PayOuts" & X.ToString & " = ", 0)
            If si > 0 Then
                ' The slice starts at the " = " separator, so the digit inside the key is not part
                ' of the text passed to MakeNumber. For the line "PayOuts3 = 250", the slice is "
                ' = 250".
                si = InStr(si, Me.RTB_Temp.Text, " = ", 0)
                oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
                oi = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
                ' Only the maximum is enforced here. A value above it is cut down to the maximum.
                If oi > Me.PayOuts(X).Maximum Then
                    Me.PayOuts(X).Value = Me.PayOuts(X).Maximum
                Else
                    Me.PayOuts(X).Value = oi
                End If
            End If
        Next

        si = InStr(Me.RTB_Temp.Text, vbLf & "Activation Cost = ", 0)
        If si > 0 Then
            ' Adding 1 skips the line feed, so the slice is the whole line. For "Starting Credit =
            ' 100", MakeNumber receives "Starting Credit = 100".
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_ActivationCost.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "Starting Credit = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_StartCredit.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "Text Speed = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            ' The saved value is the list's SelectedIndex, so it is restored as an index rather
            ' than as the text shown.
            Me.delay_num.SelectedIndex = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "ESP Speed = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.ESPdelay_num.SelectedIndex = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "No Of Rounds = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_NumberOfRounds.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "Close at Round = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_CloseAtRound.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "List Top # = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_ListTopPlayers.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "Custom NoWinners = ", 0)
        If si > 0 Then
            ' Adding 20 skips the line feed plus the 19 characters of "Custom NoWinners = ", so
            ' the slice holds only the custom text.
            si = si + 20
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.TB_NoWinners.Text = Mid(Me.RTB_Temp.Text, si, oi - si)
            ' A saved empty message falls back to the built-in default text.
            If Me.TB_NoWinners.Text = "" Then Me.TB_NoWinners.Text = "Hosts Stingy Round - No winners this time"
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "Chance of a Joker = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_ChanceOfJoker.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        si = InStr(Me.RTB_Temp.Text, vbLf & "CountDown = ", 0)
        If si > 0 Then
            si = si + 1
            oi = InStr(si, Me.RTB_Temp.Text, vbLf, 0)
            Me.NUD_Countdown.Value = MakeNumber(Mid(Me.RTB_Temp.Text, si, oi - si))
        End If

        ' Needs the exact line "Always On Top = Checked". The check box and the form's TopMost are
        ' kept in step either way.
        If InStr(Me.RTB_Temp.Text, vbLf & "Always On Top = Checked" & vbLf, 0) > 0 Then
            Me.CB_AlwaysOnTop.Checked = True
            Me.TopMost = True
        Else
            Me.CB_AlwaysOnTop.Checked = False
            Me.TopMost = False
        End If

        ' The menu caption uses the plural only when more than one player is listed.
        If Me.NUD_ListTopPlayers.Value > 1 Then
            Me.MI_ListTopPlayers.Text = "List Top " & Me.NUD_ListTopPlayers.Value.ToString & " Players"
        Else
            Me.MI_ListTopPlayers.Text = "List Top Player"
        End If


        ' Only the exact value True selects basic view. Anything else, including a missing line,
        ' gives the normal view, with the two menu checks set opposite to each other.
        If InStr(Me.RTB_Temp.Text, vbLf & "Basic View = True" & vbLf, 0) > 0 Then
            Me.BasicDisplay()
            Me.MI_ViewBasic.Checked = True
            Me.MI_ViewNormal.Checked = False
        Else
            Me.NormalDisplay()
            Me.MI_ViewBasic.Checked = False
            Me.MI_ViewNormal.Checked = True
        End If

    End Function

    ''' <summary>
    ''' Binds the round, day and month name and score arrays into TBArray and TBArray2 at indexes 0,
    ''' 1 and 2. It also fills PayOuts so that slot X is the payout box saved under the key
    ''' PayOutsX.
    ''' </summary>
    Public Sub SetControlArray()
        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth
        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2

        PayOuts(0) = Me.NUD_Winnings0
        PayOuts(1) = Me.NUD_Winnings1
        PayOuts(2) = Me.NUD_Winnings2
        PayOuts(3) = Me.NUD_Winnings3
        PayOuts(4) = Me.NUD_Winnings4
        PayOuts(5) = Me.NUD_Winnings5
        PayOuts(6) = Me.NUD_Winnings6
        PayOuts(7) = Me.NUD_Winnings7
        PayOuts(8) = Me.NUD_Winnings8
        PayOuts(9) = Me.NUD_Winnings9
        PayOuts(10) = Me.NUD_Winnings10
    End Sub
    ''' <summary>
    ''' Writes the round, daily and monthly lists under fixed headers to the given file. An empty
    ''' name writes nothing but still clears RTB_Points.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String) As Object
        RTB_Points.Clear()
        If Not filename = "" Then
            RTB_Points.Text = "============Round Points==============="
            ' Each header is followed by one line break. loadpointsfile assumes each header plus
            ' its line feed takes 40 characters.
            RTB_Points.AppendText(vbNewLine)
            RTB_Points.AppendText(Me.rtb_pointsround.Text)
            RTB_Points.AppendText("============Daily Points===============")
            RTB_Points.AppendText(vbNewLine)
            RTB_Points.AppendText(Me.rtb_pointsday.Text)
            RTB_Points.AppendText("===========Monthly Points==============")
            RTB_Points.AppendText(vbNewLine)
            RTB_Points.AppendText(Me.rtb_pointsmonth.Text)
            ' No week header is written here. loadpointsfile finds the week header inside
            ' RTB_weekbyweek's own text.
            RTB_Points.AppendText(Me.RTB_weekbyweek.Text)
            RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)
        End If
    End Function
    ''' <summary>
    ''' Parses a file written by savePointsfile back into the three name and score array pairs, then
    ''' re-ranks, shows and re-saves them. Each section fills its arrays from index 0, so it cannot
    ''' hold more entries than the arrays have slots.
    ''' </summary>
    Private Function loadpointsfile(ByVal filename As String) As Object
        Dim i, z, n, pts, WeekHeader, RoundHeader, DailyHeader, MonthlyHeader As Integer
        RTB_Points.Clear()

        If Not filename = "" Then
            RTB_Points.LoadFile(filename, RichTextBoxStreamType.PlainText)
            If Not RTB_Points.Text.EndsWith(vbLf) Then RTB_Points.AppendText(vbLf)
            RoundHeader = InStr(1, RTB_Points.Text, "============Round Points===============")
            DailyHeader = InStr(1, RTB_Points.Text, "============Daily Points===============")
            MonthlyHeader = InStr(1, RTB_Points.Text, "===========Monthly Points==============")
            WeekHeader = InStr(1, RTB_Points.Text, "=========Week by Week Points============")
            ' Without a week-by-week header, WeekHeader becomes the last character. The slice taken
            ' further down is then under 10 characters and gets cleared.
            If WeekHeader < 1 Then
                WeekHeader = RTB_Points.TextLength
            End If
            ' The round, daily and monthly headers are all required. The week header is optional.
            ' A rejected file leaves the arrays untouched.
            If RoundHeader < 1 Or DailyHeader < 1 Or MonthlyHeader < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)

                ' Position 41 is the first character after the round header. The header is 39
                ' characters plus one line feed, and it must start the file, because RoundHeader is
                ' not used here.
                i = 41
                ' A gap of more than 40 means at least one entry sits between the two headers. For
                ' example, with the round header at 1, "Al = 5" at 41 and the daily header at 48,
                ' the loop reads the name "Al" and the score 5, ends with i = 48, and stops.
                If DailyHeader - RoundHeader > 40 Then
                    n = 0
                    While i < DailyHeader
                        z = InStr(i, RTB_Points.Text, " = ")
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        myarround.SetValue(Me.tb_pointsmanual.Text, n)
                        i = z + 3
                        z = InStr(i, RTB_Points.Text, vbLf)
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        ' CInt throws if the text after " = " is not a whole number.
                        pts = CInt(Me.tb_pointsmanual.Text)
                        myarround2.SetValue(pts, n)
                        i = z + 1
                        n = n + 1
                    End While
                End If

                n = 0
                ' Moves past the daily header whether or not the round loop ran. In the example
                ' above, i becomes 88, the first character after the header. With an empty round
                ' section, the daily header sits at 41 and i becomes 81.
                i = i + 40
                If MonthlyHeader - DailyHeader > 40 Then
                    While i < MonthlyHeader
                        z = InStr(i, RTB_Points.Text, " = ")
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        myarrday.SetValue(tb_pointsmanual.Text, n)
                        i = z + 3
                        z = InStr(i, RTB_Points.Text, vbLf)
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        pts = CInt(Me.tb_pointsmanual.Text)
                        myarrday2.SetValue(pts, n)
                        i = z + 1
                        n = n + 1
                    End While
                End If

                n = 0
                i = i + 40
                If WeekHeader - MonthlyHeader > 40 Then
                    ' The monthly entries run up to the week header, or up to the end of the text
                    ' when there is none.
                    While i < WeekHeader
                        z = InStr(i, RTB_Points.Text, " = ")
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        myarrmonth.SetValue(Me.tb_pointsmanual.Text, n)
                        i = z + 3
                        z = InStr(i, RTB_Points.Text, vbLf)
                        Me.tb_pointsmanual.Text = Mid(RTB_Points.Text, i, z - i)
                        pts = CInt(Me.tb_pointsmanual.Text)
                        myarrmonth2.SetValue(pts, n)
                        i = z + 1
                        n = n + 1
                    End While
                End If
                Me.RTB_weekbyweek.Clear()
                ' The week text is kept from its header onwards, so saving it appends the header
                ' again.
                Me.RTB_weekbyweek.Text = Mid(RTB_Points.Text, WeekHeader)
                If Me.RTB_weekbyweek.TextLength < 10 Then Me.RTB_weekbyweek.Clear()
            End If
        End If
        ' This runs even for an empty name or a rejected file, so the recovery points file is
        ' always rewritten from the arrays as they stand.
        Call ReSort_Points()
    End Function
    ''' <summary>
    ''' Array.Sort orders each name array by its score array in ascending order, and the two Reverse
    ''' calls then turn both into descending order. For example, scores 3, 9, 5 with names A, B, C
    ''' become 9, 5, 3 with B, C, A.
    ''' </summary>
    Private Function ReSort_Points() As Object
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)
        Call ShowPointsround()
        Call ShowPointsDay()
        Call ShowPointsMonth()
        ' Every re-sort also saves to the recovery file in recoverpath.
        Call savePointsfile(recoverpath & "\PokerSlotsPoints.hps")
    End Function
    ''' <summary>
    ''' Rebuilds the round list as right-aligned "name = score" lines. This is the exact format
    ''' loadpointsfile parses. It also refills the avatar picker and recomputes Total_Round from the
    ''' listed scores.
    ''' </summary>
    Private Function ShowPointsround() As Object
        Dim O As Integer
        Me.rtb_pointsround.Clear()
        Me.rtb_pointsround.SelectionAlignment = HorizontalAlignment.Right
        Me.Total_Round = 0

        Me.CB_Pointsround.Items.Clear()
        For O = 0 To myarround.Length - 1
            Me.tb_pointsmanual.Clear()
            ' tb_pointsmanual serves as a scratch box for turning each array value into text.
            Me.tb_pointsmanual.Text = myarround.GetValue(O)
            ' Slots whose name is empty are skipped, so cleared slots add neither a line nor
            ' points.
            If Not Me.tb_pointsmanual.Text = "" Then
                Me.CB_Pointsround.Items.Add(Me.tb_pointsmanual.Text)
                Me.rtb_pointsround.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsround.AppendText(" = ")
                Me.tb_pointsmanual.Clear()
                Total_Round = Total_Round + myarround2.GetValue(O)
                Me.tb_pointsmanual.Text = myarround2.GetValue(O)
                Me.rtb_pointsround.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsround.AppendText(vbNewLine)
            End If
        Next
        ' Clears the shared scratch box. Manual_add_round reads its avatar name from this box, so
        ' any redraw empties that input.
        Me.tb_pointsmanual.Clear()
        CB_Pointsround.Text = "Pick Avatar"
    End Function
    ''' <summary>
    ''' Same steps as ShowPointsround, for the daily arrays and Total_Day.
    ''' </summary>
    Private Function ShowPointsDay() As Object
        Dim O As Integer
        Me.rtb_pointsday.Clear()
        Me.rtb_pointsday.SelectionAlignment = HorizontalAlignment.Right
        Me.Total_Day = 0

        Me.CB_Pointsday.Items.Clear()
        For O = 0 To myarrday.Length - 1
            Me.tb_pointsmanual.Clear()
            Me.tb_pointsmanual.Text = myarrday.GetValue(O)
            If Not Me.tb_pointsmanual.Text = "" Then
                Me.CB_Pointsday.Items.Add(Me.tb_pointsmanual.Text)
                Me.rtb_pointsday.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsday.AppendText(" = ")
                Me.tb_pointsmanual.Clear()
                Total_Day = Total_Day + myarrday2.GetValue(O)
                Me.tb_pointsmanual.Text = myarrday2.GetValue(O)
                Me.rtb_pointsday.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsday.AppendText(vbNewLine)
            End If
        Next
        Me.tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"
    End Function
    ''' <summary>
    ''' Same steps as ShowPointsround, for the monthly arrays and Total_Month.
    ''' </summary>
    Private Function ShowPointsMonth() As Object
        Dim O As Integer
        Me.rtb_pointsmonth.Clear()
        Me.rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Right
        Me.Total_Month = 0

        Me.CB_Pointsmonth.Items.Clear()
        For O = 0 To myarrmonth.Length - 1
            Me.tb_pointsmanual.Clear()
            Me.tb_pointsmanual.Text = myarrmonth.GetValue(O)
            If Not Me.tb_pointsmanual.Text = "" Then
                Me.CB_Pointsmonth.Items.Add(Me.tb_pointsmanual.Text)
                Me.rtb_pointsmonth.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsmonth.AppendText(" = ")
                Me.tb_pointsmanual.Clear()
                Total_Month = Total_Month + myarrmonth2.GetValue(O)
                Me.tb_pointsmanual.Text = myarrmonth2.GetValue(O)
                Me.rtb_pointsmonth.AppendText(Me.tb_pointsmanual.Text)
                Me.rtb_pointsmonth.AppendText(vbNewLine)
            End If
        Next
        Me.tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"
    End Function
    ''' <summary>
    ''' Adds NUD_manualadd points to the round score of the avatar named in tb_pointsmanual. An
    ''' existing name gets the points added to its score. A new name takes the first empty slot. The
    ''' day and month arrays are not changed here.
    ''' </summary>
    Private Function Manual_add_round() As Object
        Dim NewPoints, oldPoints As String
        Dim pointsdone, iFoundInArray, previousscore As Integer
        If Not Me.tb_pointsmanual.Text = "" Then
            ' Array.IndexOf needs an exact, case-sensitive match on the name.
            iFoundInArray = Array.IndexOf(myarround, Me.tb_pointsmanual.Text)
            If iFoundInArray > -1 Then
                pointsdone = Me.NUD_manualadd.Value
                previousscore = myarround2.GetValue(iFoundInArray)
                ' For example, a previous score of 10 with 5 entered gives 15, announced as "from
                ' 10 to 15".
                pointsdone = pointsdone + previousscore
                NewPoints = pointsdone
                oldPoints = previousscore
                Call DapiSpeak("This Rounds Points for " & Me.tb_pointsmanual.Text & " have been Manually Changed from " & oldPoints & " to " & NewPoints, 5000)
                myarround2.SetValue(pointsdone, iFoundInArray)
            Else
                ' Takes the first empty slot. When none is left, iFoundInArray is -1 and SetValue
                ' throws.
                iFoundInArray = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(Me.tb_pointsmanual.Text, iFoundInArray)
                pointsdone = Me.NUD_manualadd.Value
                myarround2.SetValue(pointsdone, iFoundInArray)
                NewPoints = pointsdone
                Call DapiSpeak(Me.tb_pointsmanual.Text & " Has been Manually added to this round with " & NewPoints & " Points", 5000)
            End If
            ' The re-sort moves the avatar to its new rank, saves the recovery file and clears
            ' tb_pointsmanual.
            Call ReSort_Points()
        Else
            MsgBox("No Avatar Selected")
        End If
    End Function 'manual_add_round
End Class
