' Holds one advertisement's link, image link, name, image position, country, end time, turn length
' and display picture box as properties over private fields, with no logic beyond converting the
' country value.
Option Strict On
Option Explicit On
Public Class AD

    ''' <summary>
    ''' The three string fields start empty rather than Nothing, so reading URL, IMGURL or AdName
    ''' before assignment never yields a null reference.
    ''' </summary>
    Private mURL As String = ""
    Private mIMGURL As String = ""
    Private mAdName As String = ""
    Private mIMGPlace As Integer
    Private miCountry As Global.TurnNanny.[Global].Country
    ''' <summary>
    ''' Until assigned, AdEndTime reads as DateTime.MinValue, and IMGPlace and LengthOfTurn read as
    ''' 0.
    ''' </summary>
    Private mAdEndTime As DateTime
    Private mLengthOfTurn As Integer
    ''' <summary>
    ''' Holds a reference to the caller's PictureBox, so changes made through AdPicBox affect that
    ''' same control.
    ''' </summary>
    Private mAdPicBox As PictureBox

    ''' <summary>
    ''' Exposes the Country enum as its underlying Integer; CType does not check that the number
    ''' matches a defined member, so any integer, such as 999, is stored and returned unchanged.
    ''' </summary>
    Public Property Country() As Integer
        Get
            Return CInt(miCountry)
        End Get
        Set(ByVal Value As Integer)
            miCountry = CType(Value, Global.TurnNanny.[Global].Country)
        End Set
    End Property

    Public Property IMGPlace() As Integer
        Get
            Return mIMGPlace
        End Get
        Set(ByVal Value As Integer)
            mIMGPlace = Value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return mURL
        End Get
        Set(ByVal Value As String)
            mURL = Value
        End Set
    End Property

    Public Property AdName() As String
        Get
            Return mAdName
        End Get
        Set(ByVal Value As String)
            mAdName = Value
        End Set
    End Property

    Public Property IMGURL() As String
        Get
            Return mIMGURL
        End Get
        Set(ByVal Value As String)
            mIMGURL = Value
        End Set
    End Property

    Public Property AdPicBox() As PictureBox
        Get
            Return mAdPicBox
        End Get
        Set(ByVal Value As PictureBox)
            mAdPicBox = Value
        End Set
    End Property

    Public Property AdEndTime() As DateTime
        Get
            Return mAdEndTime
        End Get
        Set(ByVal Value As DateTime)
            mAdEndTime = Value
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

End Class
