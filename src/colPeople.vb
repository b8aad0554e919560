''' <summary>
''' Keeps the people who take turns in a VB Collection keyed by the name passed to Add, and tracks
''' whose turn it is with the 1-based mCurrentPerson. NextKidsTurn moves that position to the next
''' person marked Active, wrapping around the list at most twice, and sets the chosen person's
''' TurnEndTime to their LengthOfTurn in minutes from now. The name and index lookups scan from the
''' front and give Nothing when nothing matches. IsOneActiveUser tells callers whether anyone is
''' active, and Clear empties the list and resets the turn to 0.
''' </summary>
Public Class colPeople
    Private mCol As Collection
    Public mCurrentPerson As Integer = 0 'Zero means no current kids turn. The person that currently has a turn

    ''' <summary>
    ''' The untrimmed sName is the Collection key, so adding a name that is already a key throws;
    ''' the error is logged and the function returns Nothing.
    ''' </summary>
    Public Function Add(ByRef sName As String, ByVal TimeInMinutes As Integer, ByVal StartPosition As Integer, ByVal bActive As Boolean) As Person

        Try
            Dim Person As New Person
            Person.KidsName = Trim(sName)
            Person.LengthOfTurn = TimeInMinutes
            Person.StartOrder = StartPosition
            Person.Active = bActive
            ' The key lets the Collection refuse duplicates, while the lookups below still compare
            ' KidsName by scanning.
            mCol.Add(Person, sName)

            Add = Person
            Person = Nothing
        Catch ex As Exception
            Console.WriteLine("Error in load kid " & ex.Message())
        End Try

    End Function

    ReadOnly Property count() As Integer
        Get
            count = mCol.Count()
        End Get
    End Property


    Public Sub Clear()
        Try
            Dim lI As Integer
            lI = mCol.Count
            ' Removing from the last index down keeps every Remove on an existing item; Finally
            ' resets mCurrentPerson to 0 even when a removal fails.
            While lI >= 1
                mCol.Remove(lI)
                lI = lI - 1
            End While
        Catch ex As Exception
            Console.WriteLine("Error clearing collection : " & ex.Message())
        Finally
            mCurrentPerson = 0
        End Try

    End Sub

    Public Sub New()
        mCol = New Collection
        mCurrentPerson = 0

    End Sub

    ''' <summary>
    ''' Compares against the trimmed KidsName and returns the first match, or Nothing if there is
    ''' none.
    ''' </summary>
    Default ReadOnly Property Item(ByVal sName As String) As Person
        Get
            Dim obj As Person
            Dim i As Integer
            Dim iCount As Integer
            iCount = mCol.Count
            For i = 1 To iCount
                obj = mCol.Item(i)
                If obj.KidsName = sName Then
                    Item = obj
                    Exit For
                End If
            Next
        End Get

    End Property
    ''' <summary>
    ''' Walks indexes 1 to index and returns the last one fetched; an index of 0 or less, or one
    ''' past the count, yields Nothing through the skipped loop or the empty Catch.
    ''' </summary>
    Default ReadOnly Property Item(ByVal index As Integer) As Person
        Get
            Try
                Dim obj As Person
                Dim i As Integer
                For i = 1 To index
                    obj = mCol.Item(i)
                Next
                Return obj
            Catch
            End Try
        End Get
    End Property

    Public Function Exist(ByVal sName As String) As Boolean
        Try
            Dim obj As Person
            Dim i As Integer
            Dim iCount As Integer
            iCount = mCol.Count
            For i = 1 To iCount
                obj = mCol.Item(i)
                If obj.KidsName = sName Then
                    ' Exit Function returns the True just assigned; if no name matches, False is
                    ' returned.
                    Exist = True
                    Exit Function
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function
    Public Sub NextKidsTurn()
        Dim abFoundActiveUser As Boolean 'We need to make sure that when scanningt for the next active user we are not in a loop
        Dim abCycledAroundCollection As Boolean
        Try

            'First time through - we are cycling around their names
            If mCurrentPerson = 0 Then
                ' Person 1 gets the first turn without checking Active.
                mCurrentPerson = 1
            Else
                abFoundActiveUser = False
                abCycledAroundCollection = False
                ' Example with people 1 to 3 where only 1 is active, starting at 1: it checks 2
                ' and 3, wraps to 1 and finds it active. If nobody is active, the second wrap
                ' stops the search on person 1.
                While abFoundActiveUser = False
                    mCurrentPerson = mCurrentPerson + 1
                    If mCurrentPerson > mCol.Count Then

                        mCurrentPerson = 1
                        If abCycledAroundCollection Then mCurrentPerson = 1 : Exit While
                        abCycledAroundCollection = True
                    End If
                    ' Reads the person through the colKids instance at its own mCurrentPerson, as
                    ' do the end-time steps below.
                    If colKids.Item(colKids.mCurrentPerson).Active Then abFoundActiveUser = True
                End While
            End If

            'Set the length of the kids turn
            colKids.Item(colKids.mCurrentPerson).TurnEndTime = DateAdd(DateInterval.Minute, colKids.Item(colKids.mCurrentPerson).LengthOfTurn, Now)
            Console.WriteLine("Next kid to have a turn is : " & colKids.Item(colKids.mCurrentPerson).KidsName & " End time will be : " & colKids.Item(colKids.mCurrentPerson).TurnEndTime)

        Catch ex As Exception
            Console.WriteLine("Error in NextKidsTurn : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True at the first Active person; an empty list or a list with no active person gives
    ''' False.
    ''' </summary>
    Public Function IsOneActiveUser() As Boolean        'Check if any users are active
        Dim objPerson As Person
        Dim i As Integer
        Dim iCount As Integer
        IsOneActiveUser = False
        Try
            iCount = mCol.Count
            For i = 1 To iCount
                objPerson = mCol.Item(i)
                ' Exit Function returns the True just assigned, skipping the Return False at the
                ' end.
                If objPerson.Active Then IsOneActiveUser = True : Exit Function
            Next
        Catch ex As Exception
            Console.WriteLine("Erorr in IsOneUserActive " & ex.Message)
        End Try
        Return False
    End Function

End Class
