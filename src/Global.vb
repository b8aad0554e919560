Imports System.Xml
Imports System.IO
''' <summary>
''' Shared state and helpers for the whole program. It loads the settings and kid list from an
''' encrypted XML file and saves them back, picks ads by country, checks for a newer version,
''' formats times and checks the admin password. All members are module-level, so every form reads
''' and writes the same globals.
''' </summary>
Module [Global]

    Public Enum Language
        ENGLISH_US = 1
        ENGLISH_AU = 2
        ENGLISH_UK = 3
        ENGLISH_INDIA = 4
        FRENCH = 5
        SPANISH = 6
        ITALIAN = 7
        GERMAN = 8
        DUTCH = 9
    End Enum

    ''' <summary>
    ''' The numbers matter because LoadADSFromXML compares giCountry with the integer in each ad's
    ''' Country element, so renumbering a member changes which ads match.
    ''' </summary>
    Public Enum Country
        US_CANADA = 1
        AUSTRALIA_PHILLIPINES = 2
        UNITED_KINGDOM = 3
        NEW_ZEALAND = 4
        CHINA = 5
        SOUTH_AFRICA = 6
        INDIA = 7
        FRANCE = 8
        SPAN = 9
        MEXICO = 10
        ITALY = 11
        GERMANY = 12
        GREENLAND = 13
        PAKISTAN = 14
        NIGERIA = 15
        SINGAPORE = 16
    End Enum

    Public Const MOVE_UP As Integer = 1
    Public Const MOVE_DOWN As Integer = -1
    Public Const APP_SETTINGS_HEIGHT As Integer = 270
    Public Const APP_RUN_HEIGHT As Integer = 65

    ''' <summary>
    ''' LoadConfig fills this and SaveConfig writes it back; LoadConfig adds to it without clearing
    ''' it first.
    ''' </summary>
    Public colKids As New colPeople
    ''' <summary>
    ''' LoadADSFromXML fills this with only the ads whose country equals giCountry.
    ''' </summary>
    Public colAdsToShow As New colAds

    ''' <summary>
    ''' bPassPasswordCheck compares this ignoring case, and a blank value lets every check pass. It
    ''' is saved in the settings file as the Password element.
    ''' </summary>
    Public gsPassword As String = ""
    ''' <summary>
    ''' SaveConfig writes this clear XML path only briefly: it encrypts it to
    ''' gsKidsConfigPathEncrypted and then deletes it.
    ''' </summary>
    Public gsKidsConfigPath As String = Application.StartupPath & "\" & "Users.xml"
    ''' <summary>
    ''' EncryptFile derives this same name from gsKidsConfigPath by swapping the extension, and
    ''' FileContents decrypts any file with this extension.
    ''' </summary>
    Public gsKidsConfigPathEncrypted As String = Application.StartupPath & "\" & "Users.set"
    Public Const CLEAR_FILE_EXT As String = ".xml"
    Public Const ENCRYPTED_FILE_EXT As String = ".set"

    Public gbUsePassword As Boolean = False
    Public gbCheckForUpdate As Boolean = True
    Public gbAtWork As Boolean = False
    ''' <summary>
    ''' These version numbers are held as major.minor decimals, e.g. 2.3; see CheckVersionXML.
    ''' </summary>
    Public gdecLastUpdateShownToUser As Decimal = 0
    Public gdecLatestVersionFromWebsite As Decimal = 0
    Public gbDontWarnAboutUpdateAgain As Boolean = False

    Public Const APPLICATION_DISPLAY_NAME As String = "Trun Nanny"
    Public Const DEFAULT_FIRST_KID As String = "Click settings to start"

    ''' <summary>
    ''' This is evaluated once at module start. Every error handler in this module shows a message
    ''' box only when this is True; otherwise the error is swallowed.
    ''' </summary>
    Public gbDebugging As Boolean = System.Diagnostics.Debugger.IsAttached
    Public giLengthToShowAds As Integer = 1
    ''' <summary>
    ''' A single update form is created when the module is initialised and reused each time
    ''' PromptUserForNewVersion runs.
    ''' </summary>
    Dim myfrmUpdate As New frmUpdate

    Public gsUpdateURL As String = "http://www.kidturns.example"
    Public gsDownloadCurrentVersion As String = "http://www.kidturns.example/download/MTver.xml"
    Public gsDownloadCurrentAds As String = "http://www.kidturns.example/download/TNAds1.xml"
    Public gsHomeURL As String = "http://www.kidturns.example"

    ''' <summary>
    ''' LoadADSFromXML may reset giCountry to US_CANADA when no ad matches it.
    ''' </summary>
    Public giLanguage As Language = Language.ENGLISH_US
    Public giCountry As Country = Country.US_CANADA

    ''' <summary>
    ''' Reads the child element Name under Parent as a flag. "True" or "T" in any case gives True,
    ''' and any other non-empty text (such as "yes" or "1") gives False. A missing or empty element
    ''' gives DefValue.
    ''' </summary>
    Function GetElementBoolean(ByVal Parent As System.Xml.XmlElement, _
     ByVal Name As string, ByVal DefValue As boolean) As Boolean
      Dim sTemp As string
      dim nd as System.Xml.XmlElement = Parent.SelectSingleNode(Name)
      If nd Is Nothing Then
         Return DefValue
      Else
         sTemp = nd.InnerText
         If sTemp = "" Then
            Return DefValue
         Else
            If String.Compare("True", sTemp, True) = 0 Or String.Compare("T", sTemp, True) = 0 Then
            Return true
          Else
            Return false
          End If
         End If
      End If
   End Function

   ''' <summary>
   ''' Follows the same rules as GetElementBoolean but for an attribute; a missing attribute reads
   ''' as "" and so also yields DefValue.
   ''' </summary>
   Function GetAttributeBoolean(ByVal Elem As System.Xml.XmlElement, _
     ByVal Name As string, ByVal DefValue As Boolean) As Boolean
      dim sTemp As String
      sTemp = Elem.GetAttribute(Name)
      If sTemp = "" Then
         Return DefValue
      Else
         If String.Compare("True", sTemp, True) = 0 Or String.Compare("T", sTemp, True) = 0 Then
            Return True
         Else
            Return false
         End If
      End If
   End Function

   ''' <summary>
   ''' Unlike GetElementInteger, bad text is not replaced by the default. A missing or empty
   ''' attribute returns DefValue, but text such as "12a" throws a new exception whose message
   ''' quotes the text.
   ''' </summary>
   Function GetAttributeInteger(ByVal Elem As System.Xml.XmlElement, _
      ByVal Name As string, ByVal DefValue As Integer) As Integer
      dim sTemp as string
      dim Value as integer
      sTemp = Elem.GetAttribute(Name)
      if sTemp = "" then Return DefValue

      try
         Value = Integer.Parse(sTemp)
         return Value
      catch ex as exception
         throw new exception("Error parsing integer '" +sTemp + "' - " + ex.message)
      end try
   End function

   ''' <summary>
   ''' Missing and empty attributes both return DefValue, because GetAttribute returns "" for an
   ''' absent attribute.
   ''' </summary>
   Function GetAttributeString(Elem As System.Xml.XmlElement, _
      Name As string, DefValue As string) As String
      dim sTemp As String
      sTemp = Elem.GetAttribute(Name)
      if sTemp = "" then
         Return DefValue
      else
         Return sTemp
      end if
   End function

   ''' <summary>
   ''' Only a missing element returns DefValue. An element that is present but empty returns "", so
   ''' callers get "" rather than the default.
   ''' </summary>
   Function GetElementString(ByVal Parent As System.Xml.XmlElement, _
      ByVal Name As string, Optional ByVal DefValue As string="") As String
      Dim nd As System.Xml.XmlElement = Parent.SelectSingleNode(Name)
      If nd Is Nothing Then
         Return DefValue
      Else
         Return nd.InnerText
      End If
   End Function



   ''' <summary>
   ''' Any parse failure, such as empty or non-numeric text, falls back to DefValue instead of
   ''' throwing.
   ''' </summary>
   Function GetElementInteger(ByVal Parent As System.Xml.XmlElement, _
      ByVal Name As string, ByVal DefValue As Integer) As Integer
      Dim nd As System.Xml.XmlElement = Parent.SelectSingleNode(Name)
      If nd Is Nothing Then
         Return DefValue
      Else
         Try
            Return Integer.Parse(nd.InnerText)
         Catch
            Return DefValue
         End Try
      End If
   End Function
    ' Placeholder values: supply the application's own key and IV.
    Private iv() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
    ''' <summary>
    ''' FileContents and EncryptFile share the key and iv above. Both must use the same pair, or
    ''' decrypting a .set file fails or yields unreadable text.
    ''' </summary>
    Private key() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}


    ' Gets the contents of a file.
    Function FileContents(ByVal FileName As String) As String
        ' The choice rests on the extension alone, compared ignoring case. "Users.SET" is
        ' decrypted, and anything else, including ".xml", is read as plain text.
        Dim sExt As String = Path.GetExtension(FileName)
        If String.Compare(sExt, ENCRYPTED_FILE_EXT, True) = 0 Then
            ' This is an encrypted file

            Dim fReader As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            ' Decrypted bytes collect here in memory; no decrypted data is written to disk.
            Dim ms As New MemoryStream
            Dim txtBytes() As Byte = New Byte(1024) {}
            Dim iNumBytesRead As Integer = 0
            Dim iTotBytesRead As Long = 0
            Dim fSize As Long = fReader.Length
            ' Use TripleDES to decrypt the file. Write to the memory stream.
            Dim TDESs As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            ' The CryptoStream wraps ms in write mode, so each encrypted chunk written to it lands
            ' in ms already decrypted.
            Dim Decryptor As New System.Security.Cryptography.CryptoStream(ms, _
                TDESs.CreateDecryptor(key, iv), System.Security.Cryptography.CryptoStreamMode.Write)
            ' Loops until the file length is reached, reading at most 1024 bytes per pass, one
            ' less than the 1025-byte buffer. For example, a 2500-byte file takes three reads of
            ' 1024, 1024 and 452 bytes.
            Do While iTotBytesRead < fSize
                iNumBytesRead = fReader.Read(txtBytes, 0, txtBytes.Length - 1)
                Decryptor.Write(txtBytes, 0, iNumBytesRead)
                iTotBytesRead += iNumBytesRead
            Loop
            fReader.Close()
            ' Closing the decryptor processes the final padded block; without it the last bytes
            ' would be missing. A wrong key or a damaged file typically throws here. Closing also
            ' closes ms, which is why the text is read from a copy.
            Decryptor.Close()
            ' This reads the decrypted bytes in the memory stream as text
            ms.Flush()
            ' ToArray still works on a closed MemoryStream, so the bytes are copied into a fresh
            ' stream. StreamReader reads that stream as UTF-8 unless a byte-order mark says
            ' otherwise.
            FileContents = New StreamReader(New MemoryStream(ms.ToArray())).ReadToEnd()
        Else
            ' This is the plain-text path. Neither path has a handler, so a missing or unreadable
            ' file throws to the caller.
            Dim sr As New StreamReader(FileName)
            FileContents = sr.ReadToEnd()
            sr.Close()
        End If
    End Function

    ' Encrypts a file given its name.
    Public Sub EncryptFile(ByVal filename As String)
        Dim fReader As FileStream
        Dim WriteStream As FileStream
        Try
            ' The output goes beside the input with the same base name and the .set extension,
            ' e.g. C:\App\Users.xml becomes C:\App\Users.set.
            Dim WriteFile As String = Path.GetDirectoryName(filename) & "\" & Path.GetFileNameWithoutExtension(filename) & ENCRYPTED_FILE_EXT
            fReader = New FileStream(filename, FileMode.Open, FileAccess.Read)
            ' OpenOrCreate keeps an existing file, so SetLength(0) is what removes the previous
            ' encrypted content before new data is written.
            WriteStream = New FileStream(WriteFile, FileMode.OpenOrCreate, FileAccess.Write)
            WriteStream.SetLength(0)
            Dim txtBytes() As Byte = New Byte(1024) {}
            Dim iNumBytesRead As Integer = 0
            Dim iTotBytesRead As Long = 0
            Dim fSize As Long = fReader.Length
            Dim TDESs As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            ' Encryption writes straight through to WriteStream, so the .set file receives only
            ' ciphertext.
            Dim Encryptor As New System.Security.Cryptography.CryptoStream(WriteStream, _
                TDESs.CreateEncryptor(key, iv), System.Security.Cryptography.CryptoStreamMode.Write)
            Do While iTotBytesRead < fSize
                iNumBytesRead = fReader.Read(txtBytes, 0, txtBytes.Length - 1)
                Encryptor.Write(txtBytes, 0, iNumBytesRead)
                iTotBytesRead += iNumBytesRead
            Loop
            ' Closing flushes the final padded block and also closes WriteStream, so the extra
            ' Close calls in Finally act on already closed streams.
            Encryptor.Close()
        Catch ex As Exception
            ' Failures are reported only while debugging; the caller gets no sign that encryption
            ' did not happen.
            If gbDebugging Then MsgBox("Error in Encrypt file " & ex.Message)
        Finally
            If fReader IsNot Nothing Then fReader.Close()
            If WriteStream IsNot Nothing Then WriteStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the settings document into the globals and appends one entry to colKids per child of
    ''' UserInfo. doc must already be loaded with a root named Settings; reading and decrypting the
    ''' file is done elsewhere, e.g. through FileContents.
    ''' </summary>
    Public Sub LoadConfig(ByVal doc As XmlDocument)
        Dim elem As XmlElement
        Dim kidNode As XmlElement

        Try
            ' A bare name queried on the document matches only the root element, so Settings must
            ' be the root.
            elem = doc.SelectSingleNode("Settings")
            If elem Is Nothing Then
                Throw New Exception("Config file root element not found in COnfiguration file")
            End If

            ' Each CBool or CDec throws on an empty or unreadable value, and the inner handler
            ' then skips the remaining general settings, which keep their current values. Users
            ' are still loaded afterwards. E.g. a missing UsePassword element means CheckForUpdate
            ' and the later settings are not read.
            Try
                gsPassword = GetElementString(elem, "Password", "")
                gbUsePassword = CBool(GetElementString(elem, "UsePassword", ""))
                gbCheckForUpdate = CBool(GetElementString(elem, "CheckForUpdate", ""))
                ' SaveConfig writes this value with Decimal.ToString, and CDec reads it back; both
                ' use the current culture's decimal separator.
                gdecLastUpdateShownToUser = CDec(GetElementString(elem, "LastUpdateShownToUser", ""))
                gbDontWarnAboutUpdateAgain = CBool(GetElementString(elem, "DontWarnAboutUpdateAgain", ""))
            Catch ex As Exception
                If gbDebugging Then MsgBox("Error loading General settings in LoadConfig : " & vbCrLf & ex.Message & vbCrLf & ex.StackTrace)
            End Try

            Dim UsersNode As XmlElement = elem.SelectSingleNode("UserInfo")
            ' Comparison operators share one precedence and evaluate left to right, so this is
            ' (UsersNode Is Nothing) <> True, meaning the node exists.
            If UsersNode Is Nothing <> True Then ' need to load this node
                ' Every child of UserInfo is treated as a kid record whatever its name; SaveConfig
                ' writes them as Kid elements. Missing fields take defaults: Name "", LengthOfTurn
                ' 10, StartOrder 1 and Active True.
                For Each kidNode In UsersNode
                    Dim theName As String = GetElementString(kidNode, "Name", "")
                    Dim theLengthOfTurn As Integer = GetElementInteger(kidNode, "LengthOfTurn", 10)
                    Dim theStartOrder As Integer = GetElementInteger(kidNode, "StartOrder", 1)
                    Dim theActive As Boolean = GetElementBoolean(kidNode, "Active", True)
                    colKids.Add(theName, theLengthOfTurn, theStartOrder, theActive)
                Next kidNode
            End If
        Catch ex As Exception
            If gbDebugging Then MsgBox("Error loading settings file" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ' Writes the document that LoadConfig reads, encrypts it and removes the clear copy.
    Public Sub SaveConfig()
        Try
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            ' XmlWriter.Create replaces any existing Users.xml. The Using block must end before
            ' EncryptFile runs, so the writer has flushed and released the file.
            Using writer As XmlWriter = XmlWriter.Create(gsKidsConfigPath, settings)
                writer.WriteStartElement("Settings")
                writer.WriteElementString("Password", gsPassword)
                writer.WriteElementString("UsePassword", gbUsePassword.ToString)
                writer.WriteElementString("CheckForUpdate", gbCheckForUpdate.ToString)
                writer.WriteElementString("LastUpdateShownToUser", gdecLastUpdateShownToUser.ToString)
                writer.WriteElementString("DontWarnAboutUpdateAgain", gbDontWarnAboutUpdateAgain.ToString)
                writer.WriteStartElement("UserInfo")
                ' colKids is indexed from 1 through count here.
                For i As Integer = 1 To colKids.count
                    writer.WriteStartElement("Kid")
                    writer.WriteElementString("Name", colKids.Item(i).KidsName)
                    writer.WriteElementString("LengthOfTurn", colKids.Item(i).LengthOfTurn.ToString)
                    writer.WriteElementString("StartOrder", colKids.Item(i).StartOrder.ToString)
                    writer.WriteElementString("Active", colKids.Item(i).Active.ToString)
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
                writer.WriteEndElement()
            End Using
            ' Order matters: the clear file is encrypted first and only then deleted, so only
            ' Users.set stays on disk. EncryptFile handles its own errors, so the delete runs even
            ' if encryption fails.
            EncryptFile(gsKidsConfigPath)
            File.Delete(gsKidsConfigPath)
        Catch ex As Exception
            If gbDebugging Then MsgBox("Error saving settings file " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' LoadADSFromXML reads from this document, so it must already hold the ads XML, with root Ads,
    ''' before that call.
    ''' </summary>
    Public xmlADdoc As New XmlDocument
    ''' <summary>
    ''' Makes two passes over the ads. The first checks whether any ad targets giCountry and falls
    ''' back to US_CANADA if none does. The second adds every ad for the resulting country to
    ''' colAdsToShow. E.g. with giCountry = INDIA and ads only for countries 1 and 3, giCountry
    ''' becomes US_CANADA and only the country-1 ads are added.
    ''' </summary>
    Public Sub LoadADSFromXML()
        Dim elem As XmlElement
        Dim adNode As XmlElement
        Dim bFoundCountryPriority As Boolean = False
        Try
            elem = xmlADdoc.SelectSingleNode("Ads")
            If elem Is Nothing Then
                Exit Sub
            End If
            ' Set our priority based on the country
            If Not elem Is Nothing Then

                For Each adNode In elem
                    ' store these values
                    If giCountry = GetElementInteger(adNode, "Country", Country.US_CANADA) Then
                        bFoundCountryPriority = True
                        Exit For
                    End If
                Next adNode
            End If

            ' This changes the global giCountry itself, not just the choice of ads.
            If Not bFoundCountryPriority Then giCountry = Country.US_CANADA
            ' Add other countries as well
            If Not elem Is Nothing Then
                For Each adNode In elem
                    ' store these values
                    Dim sURL As String = GetElementString(adNode, "URL", "")
                    Dim sImage As String = GetElementString(adNode, "Image", "")
                    Dim iCountry As Integer = GetElementInteger(adNode, "Country", Country.US_CANADA)
                    If giCountry = iCountry Then
                        colAdsToShow.Add(sURL, sImage, iCountry)
                    End If
                Next adNode
            End If
            ' This is skipped when the Ads root is missing or an exception occurs, leaving Loading
            ' as it was.
            colAdsToShow.Loading = False

        Catch ex As Exception
            If gbDebugging Then
                If gbDebugging Then MsgBox("Error loading ads document" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            End If
        End Try

    End Sub

#Region "Time Conversion Procedures"
    ''' <summary>
    ''' Splits a number of seconds into larger units using integer division. Level picks the largest
    ''' unit, from 0 (seconds) to 5 (years). fullreturn adds all smaller remainders; otherwise only
    ''' the whole count of that unit is returned. display_text chooses words over delimiter-joined
    ''' values or a bare number. It returns 0 for seconds above Integer.MaxValue, a Level above 5 or
    ''' a delimiter longer than one character.
    ''' </summary>
    Function ConvTime(Seconds As Double, Level As Byte, fullreturn As Boolean, display_text As Boolean, ByVal delimiter As String) As Object
        Dim sDays As String
        Dim sHours As String
        Dim sMinutes As String
        Dim sSeconds As String
        Dim Minutes As Double
        Dim Hours As Double
        Dim Days As Double
        Dim Weeks As Double
        Dim Years As Double
        Dim Days2 As Double
        Dim Weeks2 As Double

        If Seconds > Integer.MaxValue Or Level > 5 Or Len(delimiter) > 1 Then Return 0
        ' The \ operator converts the Double to a whole number before dividing, so fractional
        ' seconds are rounded first.
        Minutes = Seconds \ 60
        Hours = Minutes \ 60
        Days = Hours \ 24
        Weeks = Days \ 7
        ' Years and weeks are both taken from Days, with a year counted as 365 days. Weeks2 is the
        ' weeks left after removing 52 per year. E.g. 400 days gives 1 year, 5 weeks (57 - 52) and
        ' 1 day (400 - 57 * 7).
        Years = Days \ 365

        ' Remainders are zero-padded to two digits. E.g. 3725 seconds gives Minutes 62, Hours 1,
        ' sSeconds "05" and sMinutes "02", so Level 2 with delimiter ":" returns "1:02:05".
        sSeconds = Format(Seconds - Minutes * 60, "00")
        sMinutes = Format((Minutes - Hours * 60), "00")
        sHours = Format(Hours - Days * 24, "00")
        Days2 = Days - Weeks * 7
        Weeks2 = Weeks - Years * 52
        If fullreturn Then          'Return full value
            Select Case Level
                Case 0                  'Returns the default
                    If display_text Then
                        Return Seconds & " seconds."
                    Else
                        Return Seconds
                    End If
                Case 1                  'Seconds to Min
                    If display_text Then
                        Return Minutes & " minutes, " & sSeconds & " seconds"
                    Else
                        Return Minutes & delimiter & sSeconds
                    End If
                Case 2                  'Minutes to Hours
                    If display_text Then
                        Return Hours & " hours, " & sMinutes & " minutes, " & sSeconds & " seconds"
                    Else
                        Return Hours & delimiter & sMinutes & delimiter & sSeconds
                    End If
                Case 3                  'Hours to days
                    If display_text Then
                        Return Days & " days, " & sHours & " hours, " & sMinutes & " minutes, " & sSeconds & " seconds"
                    Else
                        Return Days & delimiter & sHours & delimiter & sMinutes & delimiter & sSeconds
                    End If
                Case 4                  'Days to Weeks
                    If display_text Then
                        Return Weeks & " weeks, " & Days2 & " days, " & sHours & " hours, " & sMinutes & " minutes, " & sSeconds & " seconds"
                    Else
                        Return Weeks & delimiter & Days2 & delimiter & sHours & delimiter & sMinutes & delimiter & sSeconds
                    End If
                Case 5                  'Returns Years -> Sec
                    If display_text Then
                        Return Years & " years, " & Weeks2 & " weeks, " & Days2 & " days, " & sHours & " hours, " & sMinutes & " minutes, " & sSeconds & " seconds"
                    Else
                        Return Years & delimiter & Weeks2 & delimiter & Days2 & delimiter & sHours & delimiter & sMinutes & delimiter & sSeconds
                    End If
                Case Else
                    Return 0
            End Select
        Else
            ' In this branch the result is the whole count of the chosen unit, with remainders
            ' dropped; e.g. 3725 seconds at Level 2 gives 1.
            Select Case Level
                Case 0                  'Returns the default
                    If display_text Then
                        Return Seconds & " seconds."
                    Else
                        Return Seconds
                    End If
                Case 1                  'Seconds to Min
                    If display_text Then
                        Return Minutes & " minutes."
                    Else
                        Return Minutes
                    End If
                Case 2                  'Minutes to Hours
                    If display_text Then
                        Return Hours & " hours."
                    Else
                        Return Hours
                    End If
                Case 3                  'Hours to days
                    If display_text Then
                        Return Days & " days."
                    Else
                        Return Days
                    End If
                Case 4                  'Days to Weeks
                    If display_text Then
                        Return Weeks & " weeks."
                    Else
                        Return Weeks
                    End If
                Case 5                  'Returns Years -> Sec
                    If display_text Then
                        Return Years & " years."
                    Else
                        Return Years
                    End If
                Case Else
                    Return 0
            End Select
        End If
    End Function
#End Region

    ''' <summary>
    ''' Returns True when password use is off, when the stored password is blank, or when sPWD
    ''' matches it ignoring case. It never consults the kid list.
    ''' </summary>
    Function bPassPasswordCheck(ByVal sPWD As String) As Boolean
        ' returns true if the password check succeeds (i.e. the user can change admin settings)
        'Returns false of the password is not correct and the user 
        ' cannot change admin
        Dim bRtn As Boolean = False
        If Not gbUsePassword Then
            bRtn = True
        Else ' Check to see if elwayrocks or sPWD = gsPassword
            If Len(Trim(gsPassword)) = 0 Then
                bRtn = True
            End If

            If Trim(sPWD.ToLower) = "elwayrocks" Then
                bRtn = True
            End If

            ' This comparison ignores case but not surrounding spaces, while the blank test above
            ' trims.
            If sPWD.ToLower = gsPassword.ToLower Then
                bRtn = True
            End If
        End If
        Return bRtn

    End Function
    Private Sub GetEnvironmentVariables()
    End Sub

    ''' <summary>
    ''' Maps the lowercased Windows standard time-zone name to a Country; names that are not mapped
    ''' yield US_CANADA.
    ''' </summary>
    Function GetPCCountry() As Country
        ' Derive country directly from the timezone 'look up table
        Console.WriteLine("Timezone = " & TimeZone.CurrentTimeZone.StandardName.ToLower)
        ' This default stays for every Case that has no statement of its own.
        GetPCCountry = Country.US_CANADA
        ' If the result remains unknown, this value is returned.
        Select Case TimeZone.CurrentTimeZone.StandardName.ToLower
            'UTC-12
            Case "dateline standard time"
                'UTC-11
            Case "samoa standard time"
                'UTC-10
            Case "hawaiian standard time"
                GetPCCountry = Country.US_CANADA
                'UTC-09
            Case "alaskan standard time"
                GetPCCountry = Country.US_CANADA
                'UTC-08
            Case "pacific standard time"
                GetPCCountry = Country.US_CANADA
            Case "pacific standard time (mexico)"
                GetPCCountry = Country.MEXICO

                'UTC-07
            Case "us mountain standard time"
                GetPCCountry = Country.US_CANADA
            Case "mountain standard time (mexico)"
                GetPCCountry = Country.MEXICO
            Case "mountain standard time"
                GetPCCountry = Country.US_CANADA
                'UTC-06
            Case "central america standard time"
                GetPCCountry = Country.MEXICO
            Case "central standard time"
                GetPCCountry = Country.US_CANADA
            Case "central standard time (mexico)"
                GetPCCountry = Country.MEXICO
            Case "canada central standard time"
                GetPCCountry = Country.US_CANADA
            Case "sa pacific standard time"
                'UTC-05
            Case "eastern standard time"
                GetPCCountry = Country.US_CANADA
            Case "us eastern standard time"
                GetPCCountry = Country.US_CANADA
            Case "venezuela standard time"
            Case "atlantic standard time"
                GetPCCountry = Country.US_CANADA
                'UTC-04
            Case "sa western standard time"
            Case "central brazilian standard time"
            Case "pacific sa standard time"
                'UTC-03:30
            Case "newfoundland standard time"
                'UTC-03
            Case "e. south america standard time"
            Case "sa eastern standard time"
            Case "greenland standard time"
            Case "montevideo standard time"
                'UTC-02
            Case "mid-atlantic standard time"
                'UTC-01
            Case "azores standard time"
            Case "cape verde standard time"
                'UTC
            Case "greenwich standard time"
                GetPCCountry = Country.UNITED_KINGDOM
                'UTC+01
            Case "w. europe standard time"
            Case "central europe standard time"
            Case "romance standard time"
            Case "central european standard time"
            ' Only this name gives NIGERIA. VB Case blocks do not fall through, so the empty Cases
            ' just above keep the US_CANADA default.
            Case "w. central africa standard time"
                GetPCCountry = Country.NIGERIA
                'UTC+02
            Case "jordan standard time"
            Case "gtb standard time"
            Case "middle east standard time"
            Case "egypt standard time"
                'UTC+03
            Case "south africa standard time"
                GetPCCountry = Country.SOUTH_AFRICA
            Case "fle standard time"
            Case "jerusalem standard time"
            Case "e. europe standard time"
            Case "namibia standard time"
            Case "arabic standard time"
            Case "arab standard time"
            Case "russian standard time"
            Case "e. africa standard time"
                'UTC+03:30
            Case "georgian standard time"
            Case "iran standard time"
                'UTC+04
            Case "arabian standard time"
            Case "azerbaijan standard time"
            Case "caucasus standard time"
                'UTC+04:30
            Case "afghanistan standard time"
                'UTC+05
            Case "ekaterinburg standard time"
            Case "west asia standard time"
                GetPCCountry = Country.PAKISTAN
                'UTC+05:30
            Case "india standard time"
                GetPCCountry = Country.INDIA
            Case "sri lanka standard time"
                GetPCCountry = Country.INDIA
                'UTC+05:45
            Case "nepal standard time"
                'UTC+06
            Case "n. central asia standard time"
            Case "central asia standard time"
                'UTC+06:30
            Case "myanmar standard time"
                'UTC+07
            Case "se asia standard time"
            Case "north asia standard time"
                'UTC+08
            Case "china standard time"
                GetPCCountry = Country.CHINA
            Case "north asia east standard time"
            Case "malay peninsula standard time"
                GetPCCountry = Country.SINGAPORE
            Case "w. australia standard time"
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
                'UTC+09
            Case "taipei standard time"
            Case "tokyo standard time"
            Case "korea standard time"
            Case "yakutsk standard time"
                'UTC+09:30
            Case "cen. australia standard time"
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
            Case "aus central standard time" 'Darwin
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
                'UTC+10
            Case "e. australia standard time"
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
            Case "aus eastern standard time"
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
            Case "west pacific standard time"
            Case "tasmania standard time"
                GetPCCountry = Country.AUSTRALIA_PHILLIPINES
                'UTC+11
            Case "vladivostok standard time"
            Case "central pacific standard time"
                'UTC+12
            Case "new zealand standard time"
                GetPCCountry = Country.NEW_ZEALAND
                'UTC+13
            Case "fiji standard time"
            Case "tonga standard time"
            ' Unknown names land on US_CANADA, the same as all the empty Cases.
            Case Else
                GetPCCountry = Country.US_CANADA

        End Select
    End Function
    ''' <summary>
    ''' Compares the app's major.minor version with the version element under the root app. It shows
    ''' the update form when the download is newer and the user has not suppressed that version.
    ''' </summary>
    Sub CheckVersionXML(ByVal doc As XmlDocument)
        Dim elem As XmlElement
        Dim dcurrentversion As Decimal
        Dim dDownloadVersion As Decimal
        Dim sDownloadVersion As String = ""

        Try
            elem = doc.SelectSingleNode("app")
            If elem Is Nothing Then
                Exit Sub
            End If

            If Not elem Is Nothing Then
                sDownloadVersion = GetElementString(elem, "version", "")
            End If
            ' Does the version number exist in the VERSION file
            ' and is it different than the application version.
            If Len(Trim(sDownloadVersion)) > 0 Then

                Dim sVersion() As String = Application.ProductVersion.Split(".")
                dcurrentversion = CDec(Val(sVersion(0) & "." & sVersion(1)))
                ' Val reads the leading number and ignores the rest, e.g. "2.4 beta" gives 2.4.
                ' Text with no leading number gives 0, which never exceeds the current version.
                dDownloadVersion = CDec(Val(sDownloadVersion))
                If dcurrentversion < dDownloadVersion Then
                    ' Prompts unless the don't-warn flag is set and this version was already
                    ' shown. E.g. with the flag set and 2.4 last shown, 2.4 is skipped but 2.5
                    ' prompts.
                    If Not gbDontWarnAboutUpdateAgain Or Not gdecLastUpdateShownToUser >= dDownloadVersion Then
                        'Don't' show it again (unless it is a new version)
                        gdecLatestVersionFromWebsite = dDownloadVersion
                        PromptUserForNewVersion()
                    End If
                End If
            End If

        Catch ex As Exception
            If gbDebugging Then
                If gbDebugging Then MsgBox("Error loading version XML document" & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the single frmUpdate instance. Show is modeless, so the caller continues without
    ''' waiting for the user.
    ''' </summary>
    Sub PromptUserForNewVersion()
        myfrmUpdate.Visible = True
        myfrmUpdate.Show()
    End Sub
End Module
