Option Strict On
Option Explicit On
''' <summary>
''' One child's turn settings, plus when the current turn ends.
''' </summary>
Public Class Person

    ''' <summary>
    ''' The kid's name, shown in the turn label and used by the duplicate check.
    ''' </summary>
    Private mKidsName As String = ""
    ''' <summary>
    ''' Turn length in minutes, the value shown in the settings list.
    ''' </summary>
    Private mLengthOfTurn As Integer
    Private mStartOrder As Integer
    ''' <summary>
    ''' Inactive kids are skipped when the turn passes.
    ''' </summary>
    Private mActive As Boolean
    ''' <summary>
    ''' Compared with Now on each timer tick; once reached, the turn passes, and until then the
    ''' label shows the seconds left.
    ''' </summary>
    Private mTurnEndTime As DateTime

    Public Property KidsName() As String
        Get
            Return mKidsName
        End Get
        Set(ByVal Value As String)
            mKidsName = Value
        End Set
    End Property

    Public Property LengthOfTurn() As Integer
        Get
            Return mLengthOfTurn
        End Get
        Set(ByVal Value As Integer)
            mLengthOfTurn = Value
        End Set
    End Property

    Public Property StartOrder() As Integer
        Get
            Return mStartOrder
        End Get
        Set(ByVal Value As Integer)
            mStartOrder = Value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return mActive
        End Get
        Set(ByVal Value As Boolean)
            mActive = Value
        End Set
    End Property

    Public Property TurnEndTime() As DateTime
        Get
            Return mTurnEndTime
        End Get
        Set(ByVal Value As DateTime)
            mTurnEndTime = Value
        End Set
    End Property

End Class
