''' <summary>
''' Keeps a list of ads in a VB Collection and steps through them by a 1-based position, mCurrentAd,
''' where 0 means no ad has been picked yet. Add builds each AD, loads its image into a PictureBox
''' straight away, and appends it without a key, so two ads may share a name. NextAd moves the
''' position to the next ad whose Country equals giCountry and sets that ad's AdEndTime to
''' LengthOfTurn minutes from now. Clear empties the list and sets the position back to 0, and the
''' name and index lookups scan from the front, giving Nothing when they find no match.
''' </summary>
Public Class colAds
    Private mCol As Collection
    ''' <summary>
    ''' 1-based index into mCol of the ad now being shown; NextAd moves it and Clear sets it back to
    ''' 0.
    ''' </summary>
    Public mCurrentAd As Integer = 0
    ''' <summary>
    ''' Starts True; within this class it is only stored and returned through Loading.
    ''' </summary>
    Private mbLoading As Boolean = True
    ''' <summary>
    ''' Every ad gets giLengthToShowAds as its turn length. If any step throws, the error is
    ''' swallowed (shown in a message box only when gbDebugging is set) and the function returns
    ''' Nothing.
    ''' </summary>
    Public Function Add(ByRef sURL As String, ByVal sIMGURL As String, ByVal iCountry As Integer) As AD
        Try
            Dim pic As New PictureBox 'Making the download of the image syncronous
            Dim AD As New AD
            AD.IMGURL = Trim(sIMGURL)
            AD.URL = sURL
            AD.Country = iCountry
            AD.LengthOfTurn = giLengthToShowAds
            ' Must be set before ImageLocation, so that assigning the location loads the image
            ' before the call goes on.
            pic.WaitOnLoad = True
            pic.ImageLocation = sIMGURL
            AD.AdPicBox = pic

            ' No key is given, so duplicate ads are accepted and can only be found by scanning.
            mCol.Add(AD)
            Add = AD
            AD = Nothing
            Console.WriteLine("Add new add complete")
        Catch ex As Exception
            If gbDebugging Then MsgBox("Error in adding new ad to collection of ads " & ex.Message)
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
            ' Removing from the highest index down means each Remove targets an item that still
            ' exists; Finally puts mCurrentAd back to 0 even if a removal throws.
            While lI >= 1
                mCol.Remove(lI)
                lI = lI - 1
            End While
        Catch ex As Exception
            Console.WriteLine("Error clearing collection : " & ex.Message())
        Finally
            mCurrentAd = 0


        End Try

    End Sub

    Public Sub New()
        mCol = New Collection
        mCurrentAd = 0

    End Sub

    ''' <summary>
    ''' Returns the first ad whose AdName equals sAdName; with no match the property returns
    ''' Nothing.
    ''' </summary>
    Default ReadOnly Property Item(ByVal sAdName As String) As AD
        Get
            Dim obj As AD
            Dim i As Integer
            Dim iCount As Integer
            iCount = mCol.Count
            For i = 1 To iCount
                obj = mCol.Item(i)
                If obj.AdName = sAdName Then
                    Item = obj
                    Exit For
                End If
            Next
        End Get

    End Property
    ''' <summary>
    ''' Walks indexes 1 to index and returns the last one fetched, so index 2 gives the second ad.
    ''' An index of 0 or less skips the loop and yields Nothing; an index past the count throws
    ''' inside the Try, and the empty Catch also yields Nothing.
    ''' </summary>
    Default ReadOnly Property Item(ByVal index As Integer) As AD
        Get
            Try
                Dim obj As AD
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
            Dim obj As AD
            Dim i As Integer
            Dim iCount As Integer
            iCount = mCol.Count
            For i = 1 To iCount
                obj = mCol.Item(i)
                If obj.AdName = sName Then
                    ' Exit Function returns the True just assigned; if the loop finishes without a
                    ' match, False is returned.
                    Exist = True
                    Exit Function
                End If
            Next
        Catch ex As Exception

        End Try
        Return False
    End Function
    Public Sub NextAd()
        Dim bFoundCountryAd As Boolean
        Dim bCycledAroundCollection As Boolean
        Try
            ' With no ad there is nothing to show, so mCurrentAd stays 0.
            If mCol.Count = 0 Then Exit Sub
            ' The first call lands on ad 1 without checking its country.
            If mCurrentAd = 0 Then
                mCurrentAd = 1
            Else
                bFoundCountryAd = False
                bCycledAroundCollection = False

                ' Example with three ads, none for giCountry, starting at 2: it checks 3, wraps to
                ' 1 and marks the wrap, checks 1, 2 and 3, then wraps a second time and stops on
                ' 1. So a search with no match ends on the first ad.
                While bFoundCountryAd = False
                    mCurrentAd += 1
                    If mCurrentAd > mCol.Count Then
                        mCurrentAd = 1
                        If bCycledAroundCollection Then mCurrentAd = 1 : Exit While
                        bCycledAroundCollection = True
                    End If
                    ' The country test and the steps below read the ad through the colAdsToShow
                    ' instance at its own mCurrentAd.
                    If colAdsToShow.Item(colAdsToShow.mCurrentAd).Country = giCountry Then bFoundCountryAd = True
                End While
            End If

            ' Example: a LengthOfTurn of 5 at 10:00 gives an AdEndTime of 10:05.
            colAdsToShow.Item(colAdsToShow.mCurrentAd).AdEndTime = DateAdd(DateInterval.Minute, colAdsToShow.Item(colAdsToShow.mCurrentAd).LengthOfTurn, Now)
            Console.WriteLine("Next ad to show is : " & colAdsToShow.Item(colAdsToShow.mCurrentAd).AdName & " End time will be : " & colAdsToShow.Item(colAdsToShow.mCurrentAd).AdEndTime)
            Console.WriteLine("Next ad image URL : " & colAdsToShow.Item(colAdsToShow.mCurrentAd).IMGURL)

        Catch ex As Exception
            Console.WriteLine("Error in NextKidsTurn : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the 1-based index of the first ad for iCountry, or 0 if the list is empty or no ad
    ''' matches.
    ''' </summary>
    Public Function NextAdImageToDownload(ByVal iCountry As Integer) As Integer
        Try
            Dim obj As AD
            Dim i As Integer
            Dim iCount As Integer
            NextAdImageToDownload = 0
            If mCol.Count = 0 Then Exit Function
            iCount = mCol.Count
            For i = 1 To iCount
                obj = mCol.Item(i)
                If obj.Country = iCountry Then
                    NextAdImageToDownload = i
                    Exit For
                End If
            Next
            ' When nothing matched, the index is still 0 and the Collection lookup on the next
            ' line throws; the Catch leaves the return value at 0.
            Console.WriteLine("Next ad to show is : " & NextAdImageToDownload)
            Console.WriteLine("Next ad image URL : " & mCol.Item(NextAdImageToDownload).IMGURL)
        Catch ex As Exception
            If gbDebugging Then MsgBox("Error in NextAdImage to download : " & ex.Message)
        End Try

    End Function
    Public Property Loading() As Boolean
        Get
            Return mbLoading
        End Get
        Set(ByVal value As Boolean)
            mbLoading = value
        End Set
    End Property

End Class
