Imports System.Reflection
Imports PokerSlotsHoster

''' <summary>
''' Runs Form1 as a host would: in a working folder and chat file of the test's own (the
''' stand-in vzdapi keeps the chat room in vzchat.txt there), clicking its buttons and menus.
''' </summary>
Public Class Host
    Implements IDisposable

    Public Form As Form1
    Public ReadOnly Folder As String
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Sub New(Optional ByVal vzonesRunning As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), "pokerslots-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        ' Mono's file dialogs open on the desktop folder and complain when there is none.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        If vzonesRunning Then File.WriteAllText("vzchat.txt", "")
        Open()
    End Sub

    ''' <summary>Starts the program afresh in the same folder, as after a restart.</summary>
    Public Sub Open()
        If Form IsNot Nothing Then Form.Close()
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.randObj = New Random()
        For Each list As Array In New Array() {Form1.MacroArray, Form1.AlreadyWon, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2, Form1.myarrmonth, Form1.myarrmonth2, Form1.GetText, Form1.GetTextPick, Form1.RoundNames, Form1.RoundPick}
            Array.Clear(list, 0, list.Length)
        Next
        Form = New Form1()
        Form.Show()
        ' The shortest talk and ESP delays keep the busy-waits short.
        Ctl(Of ComboBox)("delay_num").SelectedIndex = 0
        Ctl(Of ComboBox)("ESPdelay_num").SelectedIndex = 0
    End Sub

    Public Function Ctl(Of T)(ByVal name As String) As T
        Return CType(GetType(Form1).GetProperty(name, Flags).GetValue(Form, Nothing), T)
    End Function

    Public Sub Click(ByVal button As String)
        Ctl(Of Button)(button).PerformClick()
    End Sub

    Public Sub Menu(ByVal item As String)
        Ctl(Of MenuItem)(item).PerformClick()
    End Sub

    ''' <summary>Raises Click on a control as a mouse click would, for labels.</summary>
    Public Sub ClickControl(ByVal name As String)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(Ctl(Of Control)(name), New Object() {EventArgs.Empty})
    End Sub

    Public Function CallForm(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return GetType(Form1).GetMethod(name, Flags).Invoke(Form, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Rows() As ListView.ListViewItemCollection
        Return Ctl(Of ListView)("ListView1").Items
    End Function

    Public Function Cell(ByVal row As Integer, ByVal column As Integer) As String
        Return Rows()(row).SubItems(column).Text
    End Function

    ''' <summary>A player's message or any other line written into the chat room.</summary>
    Public Sub Chat(ByVal ParamArray lines() As String)
        For Each line As String In lines
            File.AppendAllText(Path.Combine(Folder, "vzchat.txt"), line & vbLf)
        Next
    End Sub

    ''' <summary>A player's message as the chat's last line, with no line feed after it yet.</summary>
    Public Sub ChatWithoutLineFeed(ByVal line As String)
        File.AppendAllText(Path.Combine(Folder, "vzchat.txt"), line)
    End Sub

    ''' <summary>
    ''' The chat's lines. Under Mono the points boxes keep vbNewLine's carriage return, which the
    ''' points read aloud carry along; it is dropped here.
    ''' </summary>
    Public Function ChatLines() As String()
        Return File.ReadAllText(Path.Combine(Folder, "vzchat.txt")).Replace(vbCr, "").TrimEnd(ChrW(10)).Split(ChrW(10))
    End Function

    ''' <summary>The chat's last lines.</summary>
    Public Function LastChatLines(ByVal count As Integer) As String()
        Dim said() As String = ChatLines()
        Return said.Skip(said.Length - count).ToArray()
    End Function

    ''' <summary>A points box's rows, one a line.</summary>
    Public Function Points(ByVal box As String) As String
        Return Ctl(Of RichTextBox)(box).Text.Replace(vbCr, "").Trim()
    End Function

    Public Function FileText(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    ''' <summary>Adds points by hand to the list in view, as the host does with Add.</summary>
    Public Sub AddPoints(ByVal name As String, ByVal points As Integer)
        Ctl(Of TextBox)("tb_pointsmanual").Text = name
        Ctl(Of NumericUpDown)("NUD_manualadd").Value = points
        Click("Button_addpoints")
    End Sub

    ''' <summary>File > Start, with the countdown off unless a test sets it.</summary>
    Public Sub Start()
        Menu("MI_Start")
    End Sub

    Public Sub Register(ByVal ParamArray names() As String)
        For Each name As String In names
            Chat("ESP from " & name & ": register me!")
        Next
        Click("Button_GetRegs")
    End Sub

    ''' <summary>Deals the next cards from the given list: each draw of the program takes one.</summary>
    Public Sub NextCards(ByVal ParamArray cards() As Integer)
        Form1.randObj = New DealtCards(cards)
    End Sub

    ''' <summary>Start, register the players and deal their first cards with no countdown.</summary>
    Public Sub FirstDeal(ByVal players() As String, ByVal ParamArray cards() As Integer)
        Start()
        Register(players)
        Ctl(Of NumericUpDown)("NUD_Countdown").Value = 0
        NextCards(cards)
        Click("Button_NextRound")
    End Sub

    ''' <summary>Pumps the window's messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As DateTime = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Answers the next modal box (a message box or a file dialog) while the program waits on it:
    ''' fileName, when given, goes into the dialog's file name box, then the button whose caption
    ''' is answer is clicked. The box's message is kept in Seen.
    ''' </summary>
    Public Seen As New List(Of String)
    Private WithEvents Answerer As Timer
    Private Answer, AnswerFile As String

    Public Sub AnswerNextBox(ByVal caption As String, Optional ByVal fileName As String = Nothing)
        Answer = caption
        AnswerFile = fileName
        Answerer = New Timer()
        Answerer.Interval = 100
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each box As Form In Application.OpenForms
            If TypeOf box Is Form1 OrElse Not box.Visible Then Continue For
            Dim button As Button = FindButton(box, Answer)
            If button Is Nothing Then Continue For
            Answerer.Stop()
            For Each field As FieldInfo In box.GetType().GetFields(Flags)
                If field.FieldType Is GetType(String) AndAlso field.Name.Contains("text") Then Seen.Add(CStr(field.GetValue(box)))
            Next
            If AnswerFile IsNot Nothing Then FindFileNameBox(box).Text = AnswerFile
            button.PerformClick()
            Exit For
        Next
    End Sub

    Private Function FindButton(ByVal parent As Control, ByVal caption As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = caption Then Return child
            Dim found As Button = FindButton(child, caption)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Function FindFileNameBox(ByVal parent As Control) As ComboBox
        For Each child As Control In parent.Controls
            If TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return child
            Dim found As ComboBox = FindFileNameBox(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Answerer IsNot Nothing Then Answerer.Dispose()
        If Not Form.IsDisposed Then Form.Close()
        ' Mono's drawing library is not safe across threads: finalize the closed windows' fonts and
        ' brushes now, while this thread waits, rather than beside the next test's drawing.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>Stands in for the program's Random so that a test chooses the cards dealt.</summary>
Public Class DealtCards
    Inherits Random

    Private ReadOnly Cards As Queue(Of Integer)

    Public Sub New(ByVal cards() As Integer)
        Me.Cards = New Queue(Of Integer)(cards)
    End Sub

    Public Overrides Function [Next](ByVal minValue As Integer, ByVal maxValue As Integer) As Integer
        Return Cards.Dequeue()
    End Function
End Class
