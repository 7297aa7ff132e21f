' Starts the program by running a new Form1, and holds the state every part of the form shares:
' version text, two intervals in an unstated unit, and fixed-size arrays. Visual Basic bounds are
' upper indices, so each (500) array has 501 slots, 0 to 500.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.STAThread()> _
    Public Shared Sub Main()
        ' Run blocks until this form closes, which ends the program.
        System.Windows.Forms.Application.Run(New Form1())
    End Sub

    Public Shared version_no As String = "v1.01"
    Public Shared LastUpdated As String = "28th Oct 2006"
    Public Shared interval As Integer = 500
    Public Shared ESPinterval As Integer = 500
    Public Shared hostname As String = "Unknown"
    ''' <summary>
    ''' Holds 11 strings, indices 0 to 10.
    ''' </summary>
    Public Shared MacroArray(10) As String
    Public Shared AlreadyWon(500) As String
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer
    Public Shared RoundNumber As Integer = 0
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Integer
    ''' <summary>
    ''' One shared Random, made once, serves every draw.
    ''' </summary>
    Public Shared randObj As New System.Random()
    Public Shared TBArray(2) As System.Array
    Public Shared TBArray2(2) As System.Array
    Public Shared TBAN As Integer = 1
    ''' <summary>
    ''' Holds 15 values; NoWinnerReel below holds 13.
    ''' </summary>
    Public Shared NormalReel(14) As Integer
    Public Shared NoWinnerReel(12) As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' Makes 11 empty slots, 0 to 10, before InitializeComponent runs.
        PayOuts = New System.Windows.Forms.NumericUpDown(10) {}

        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container is released only on explicit disposal, not during finalization.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
