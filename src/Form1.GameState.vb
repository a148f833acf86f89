Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates every control the form uses, so it must run before any handler
    ''' touches one.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The components container owns the two timers and the tooltip built in InitializeComponent,
    ''' so disposing it releases them with the form.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    '>>---------------------------INFORMATION-------------------------------<<

    Public Shared version_no As String = "v1.03"
    ' Delay timer
    Public Shared interval As Integer = 500 '(1000 = 1 second)
    Public Shared hostname As String = "Unknown"
    '>>----------------------------INFO------------------------------------<<

    '>>---------------------------1 DIMension-------------------------------<<
    Public Shared AlreadyWon(500) As String 'Store each Avie's voted AvieID
    Public Shared MacroArray(10) As String
    ''' <summary>
    ''' Declared with 500, each array holds 501 slots, 0 to 500. SaveBackUp skips empty slots and
    ''' recovery fills the first empty one, so entries keep their order but not their indexes.
    ''' </summary>
    Public Shared Answers(500) As String
    Public Shared Avie(500) As String
    ''' <summary>
    ''' Zero counts as empty: SaveBackUp omits zero counts and recovery looks for 0 to find a free
    ''' slot.
    ''' </summary>
    Public Shared AvieVote(500) As Integer
    Public Shared AvieNameVote(500) As String
    Public Shared RoundNumber As Integer = 0
    ''' <summary>
    ''' Recovery has its own branches for stages 1 and 2; any other value enables Next Round.
    ''' </summary>
    Public Shared GameStage As Integer = 0
    '>>--------------------------/1 DIMension------------------------------<<

    Public Shared Vote(500) As Integer
    Public Shared VoteTimes(500) As Integer
    ''' <summary>
    ''' Paired with VotePatternVotes by index. A votes entry is saved only when its name slot here
    ''' is set.
    ''' </summary>
    Public Shared VotePatternAvie(500) As String
    Public Shared VotePatternVotes(500) As String

    '>>---------------------------ACROSTICS-------------------------------<<
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer

    '>>---------------------------ACROSTICS-------------------------------<<

    Public Shared PointsView As Integer = 1
    Public Shared Saved As String = "yes"
    ''' <summary>
    ''' SaveBackUp sets this while it runs, so a nested call writes nothing.
    ''' </summary>
    Public Shared SavingBackup As Boolean = False

    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer

    Public Shared RoundNames(500) As String 'Store each round's name
    Public Shared RoundPick(500) As Integer

    Public Shared TBArray(2) As System.Array
    Public Shared TBArray2(2) As System.Array

    Public Shared TBAN As Integer = 1

End Class
