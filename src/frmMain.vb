''' <summary>
''' Runs the turn display and the settings panel in one window, switching between them by changing
''' its height. On load it reads the settings (the encrypted file first), checks for a newer version
''' when that is enabled, loads and shows the ads, and starts a turn if an active kid exists. A
''' timer then passes the turn and rotates the ads as their end times pass. In the settings panel
''' the list view is the working copy: every add, remove or move rebuilds the shared colKids from
''' it, so colKids always follows the list's order, and Save writes colKids and the g-prefixed flags
''' out. colKids, colAdsToShow and those flags are shared state that this form both reads and
''' changes.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Index of the ad now in picAd; it stays 0 until an ad is shown, and then a click does
    ''' nothing.
    ''' </summary>
    Private miAdShown As Integer = 0

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = APPLICATION_DISPLAY_NAME
        Me.Height = APP_RUN_HEIGHT
        ' Set before the ads are loaded, because LoadADSFromXML picks the ads by giCountry.
        giCountry = GetPCCountry()
        Try
            ' The encrypted settings win; the clear file is read only where no encrypted one exists.
            Dim sSettingsFile As String = gsKidsConfigPathEncrypted
            If Not File.Exists(sSettingsFile) Then sSettingsFile = gsKidsConfigPath
            If File.Exists(sSettingsFile) Then
                Dim doc As New XmlDocument
                doc.LoadXml(FileContents(sSettingsFile))
                LoadConfig(doc)
            End If
        Catch ex As Exception
            Console.WriteLine("Error reading settings file " & ex.Message)
        End Try
        If gbCheckForUpdate Then
            Try
                Dim docVersion As New XmlDocument
                docVersion.Load(gsDownloadCurrentVersion)
                CheckVersionXML(docVersion)
            Catch ex As Exception
                Console.WriteLine("Error checking for a new version " & ex.Message & vbCrLf & " site = " & gsDownloadCurrentVersion)
            End Try
        End If
        Try
            xmlADdoc.Load(gsDownloadCurrentAds)
            LoadADSFromXML()
            Call ShowNextAd()
        Catch ex As Exception
            Console.WriteLine("Error downloading ads " & ex.Message & vbCrLf & " site = " & gsDownloadCurrentAds)
        End Try
        ' With no active kid no turn is started, so ShowTurn falls back to DEFAULT_FIRST_KID.
        If colKids.IsOneActiveUser Then colKids.NextKidsTurn()
        Call ShowTurn()
    End Sub

    Private Sub tmrTurn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTurn.Tick
        ' mCurrentPerson of 0 means no turn is running; otherwise the turn passes once Now reaches
        ' the current kid's end time, and the label is refreshed on every tick either way.
        If colKids.mCurrentPerson > 0 AndAlso Now >= colKids.Item(colKids.mCurrentPerson).TurnEndTime Then colKids.NextKidsTurn()
        Call ShowTurn()
        ' Ads rotate on the same timer, each one once its own AdEndTime passes.
        If colAdsToShow.count > 0 AndAlso Now >= colAdsToShow.Item(colAdsToShow.mCurrentAd).AdEndTime Then Call ShowNextAd()
    End Sub

    Sub ShowTurn()
        Dim kid As Person = colKids.Item(colKids.mCurrentPerson)
        If kid Is Nothing Then
            lblKidsName.Text = DEFAULT_FIRST_KID
            lblTimeLeft.Text = ""
        Else
            lblKidsName.Text = kid.KidsName
            ' The remaining seconds are formatted as minutes and seconds; a one-minute turn that
            ' has just started gives 60 seconds, shown as 1:00.
            lblTimeLeft.Text = ConvTime(DateDiff(DateInterval.Second, Now, kid.TurnEndTime), 1, True, False, ":")
        End If
    End Sub

    Sub ShowNextAd()
        colAdsToShow.NextAd()
        ' Copied so a click opens the ad that is on screen; it stays 0 when NextAd finds no ad.
        miAdShown = colAdsToShow.mCurrentAd
        If miAdShown > 0 Then picAd.Image = colAdsToShow.Item(miAdShown).AdPicBox.Image
    End Sub

    Private Sub picAd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAd.Click
        If miAdShown = 0 Then Exit Sub
        Try
            Process.Start(colAdsToShow.Item(miAdShown).URL)
        Catch ex As Exception
            Console.WriteLine("Error navagating to ad site " & ex.Message & vbCrLf & " site = " & colAdsToShow.Item(miAdShown).URL)
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmHelp.Show()
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        ' The prompt appears only when the password is on and is not blank after trimming; a wrong
        ' entry leaves the panel closed.
        If gbUsePassword And Len(Trim(gsPassword)) > 0 Then
            If Not bPassPasswordCheck(InputBox("Enter the password to change the settings", APPLICATION_DISPLAY_NAME)) Then
                MsgBox("The password you have entered is not correct", MsgBoxStyle.Critical, APPLICATION_DISPLAY_NAME)
                Exit Sub
            End If
        End If
        ckUsePassword.Checked = gbUsePassword
        ckCheckForUpdate.Checked = gbCheckForUpdate
        ' Cleared first so that opening the panel again doesn't duplicate rows.
        lvKids.Items.Clear()
        For i As Integer = 1 To colKids.count
            AddKidToList(colKids.Item(i).KidsName, colKids.Item(i).LengthOfTurn, colKids.Item(i).Active)
        Next
        Me.Height = APP_SETTINGS_HEIGHT
    End Sub

    ''' <summary>
    ''' Subitem 1 holds the minutes that KidsFromList reads back with CInt, and the checkbox holds
    ''' Active.
    ''' </summary>
    Sub AddKidToList(ByVal sName As String, ByVal iMinutes As Integer, ByVal bActive As Boolean)
        Dim item As ListViewItem = lvKids.Items.Add(sName)
        item.SubItems.Add(CStr(iMinutes))
        item.Checked = bActive
    End Sub

    ' colKids follows the list, in its order, so Exist and the saved settings see every change.
    Sub KidsFromList()
        colKids.Clear()
        For Each item As ListViewItem In lvKids.Items
            ' Each row's 1-based position is passed along, so moving a row changes that kid's
            ' place in the turn order.
            colKids.Add(item.Text, CInt(item.SubItems(1).Text), item.Index + 1, item.Checked)
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim sName As String = Trim(txtName.Text)
        ' Exist checks colKids, which matches the list because every change to the list calls
        ' KidsFromList.
        If colKids.Exist(sName) Then
            MsgBox(sName & " is already in the list", MsgBoxStyle.Exclamation, APPLICATION_DISPLAY_NAME)
            Exit Sub
        End If
        ' A new kid starts as active.
        AddKidToList(sName, nudMinutes.Value, True)
        Call KidsFromList()
        txtName.Text = ""
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lvKids.SelectedItems.Count = 0 Then Exit Sub
        lvKids.SelectedItems(0).Remove()
        Call KidsFromList()
    End Sub

    Sub MoveKid(ByVal iDirection As Integer)
        If lvKids.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvKids.SelectedItems(0)
        ' iDirection is subtracted, so moving row 2 up lands it at row 1, ahead of the kid who was
        ' there.
        Dim iNewIndex As Integer = item.Index - iDirection
        ' The first row can't move up and the last can't move down.
        If iNewIndex < 0 Or iNewIndex >= lvKids.Items.Count Then Exit Sub
        ' A ListViewItem can belong to only one list at a time, so it is removed before being
        ' inserted at its new place.
        item.Remove()
        lvKids.Items.Insert(iNewIndex, item)
        ' Reselected so that repeated clicks keep moving the same kid.
        item.Selected = True
        Call KidsFromList()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveKid(MOVE_UP)
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveKid(MOVE_DOWN)
    End Sub

    Private Sub btnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
        frmPassword.Show()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        gbUsePassword = ckUsePassword.Checked
        gbCheckForUpdate = ckCheckForUpdate.Checked
        ' Flags and list go into the shared state before SaveConfig, so the file holds what the
        ' panel shows.
        Call KidsFromList()
        SaveConfig()
        Me.Height = APP_RUN_HEIGHT
        ' Starts a turn for the edited list right away.
        If colKids.IsOneActiveUser Then colKids.NextKidsTurn()
        Call ShowTurn()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves on close too, so in-memory changes are kept without pressing Save.
        SaveConfig()
    End Sub
End Class
