Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Activation dialog and license-file checker in one class. A click checks the typed key, builds a
''' request address and loads it in the hidden browser. WebBrowserActivate_DocumentCompleted then
''' parses the reply, rebuilds a signing key and writes an 8475-character activation file through
''' CreateActivatedDir and ActivatedDataWrite_Boolean. GetLicense later reads that file back and
''' checks every signed field again. Paths live in GlobalState: SetActivatedDatFilePaths must run
''' before any SetActivated*Path method, which copies one candidate into ApiKey (the file) and
''' ApiSecret (the directory whose creation time is signed).
''' </summary>
Public Class FormActivate

    ''' <summary>
    ''' VerifyKey's RSA provider, PKCS#1 deformatter and SHA-1 hasher. VerifyKey builds all three at
    ''' the start of each call and sets them back to Nothing on its normal path. Nothing else reads
    ''' them between calls.
    ''' </summary>
    Private RSA_Verifier As RSACryptoServiceProvider
    Private RSAVerDeformatter As RSAPKCS1SignatureDeformatter
    Private Sha1Hash_RSA_Veri As SHA1Managed
    ''' <summary>
    ''' Signing-side objects shared by GetMD5Two and TrimRandomInfo. Each of those methods assigns
    ''' RSA_Sign and Sha1Hash_RSA_Sign fresh before use, so neither depends on what the other left
    ''' behind. RSAFormatter belongs to GetMD5Two and RSA_SignDeform to TrimRandomInfo.
    ''' </summary>
    Private RSA_Sign As RSACryptoServiceProvider
    Private RSA_SignDeform As RSAPKCS1SignatureDeformatter
    Private RSAFormatter As RSAPKCS1SignatureFormatter
    Private Sha1Hash_RSA_Sign As SHA1Managed
    ''' <summary>
    ''' True only from WaitingMode until the next SetUIActivatedMode, SetUIRawDataMode or
    ''' SetUIBlockedMode call. FormActivate_FormClosing copies it into e.Cancel, so while a server
    ''' reply is pending the form refuses every close request.
    ''' </summary>
    Private CloseLocked As Boolean
    ''' <summary>
    ''' Eight-character compact date returned by GetActivatedDate_Str (4 + 2 + 2, no separators). It
    ''' is assigned in ButtonActivate_Click; no other member of this class reads it.
    ''' </summary>
    Public ActivatedDate_Str As String
    ''' <summary>
    ''' Ten-character activation date: four year characters, a hyphen, two month characters, a
    ''' hyphen, two day characters. CreateActivatedDir places it at offset 4 of the 71-character
    ''' signed info, and GetLicensex64/x86 read it back from the same offset. Its width must
    ''' therefore stay exactly 10, or every later field shifts.
    ''' </summary>
    Public ActivatedDate_DateFormat_String As String
    ''' <summary>
    ''' Parsed from ActivatedDate_DateFormat_String. GetLicense compares today against it as the
    ''' lower bound of the valid window, and ButtonActivate_Click passes it to GetExpiredDate_Date
    ''' as the base date.
    ''' </summary>
    Public ActivatedDate_Date As Date
    ''' <summary>
    ''' Ten-character expiry text held at offset 14 of the signed info. It is written by
    ''' GetExpiredDate_Date, by a 706-character server reply, or by GetLicense while reading a file,
    ''' whichever ran last.
    ''' </summary>
    Public ExpiredDate_DateFormt_String As String
    ''' <summary>
    ''' Expiry parsed from the text above, at midnight. GetLicense treats the whole of this day as
    ''' valid, and SetUIActivatedMode shows this value for keys with the reserved 18-character
    ''' prefix.
    ''' </summary>
    Public ExpiredDate_Date As Date
    ''' <summary>
    ''' Full request address built by ButtonActivate_Click and handed to
    ''' WebBrowserActivate.Navigate; the reply arrives in WebBrowserActivate_DocumentCompleted.
    ''' </summary>
    Private GetReady As String
    Private ReservedValue As UShort
    ''' <summary>
    ''' Set by WaitingMode; Timer1_Tick measures the elapsed time from it while a request is
    ''' pending.
    ''' </summary>
    Private BrowsingStartTime As Date

    ''' <summary>
    ''' Computes three candidate activation-file paths: one under InstallFolder (ProxyUser), one
    ''' under UpdateUrl or else the install path again (ProxyHost), and one under TempFolder
    ''' (ProxyPassword). Each is a base folder, a fixed join piece, LogPath and the same trailing
    ''' file piece, so the three differ only in their root. The SetActivated*Path methods copy from
    ''' these fields, so this method has to run first.
    ''' </summary>
    Public Sub SetActivatedDatFilePaths()
        'For Current Running EXE path
        GlobalState.ProxyUser = _
            GlobalState.InstallFolder + StringDecoder.GetString(313378867) + GlobalState.LogPath + _
            StringDecoder.GetString(313378853)
        'For License Key Directory
        If GlobalState.UpdateUrl = String.Empty Then
            ' With no UpdateUrl the key-directory candidate falls back to the install-folder
            ' string, so ProxyHost and ProxyUser end up identical.
            GlobalState.ProxyHost = GlobalState.ProxyUser
        Else
            ' The join piece after UpdateUrl is a different decoded string from the one used after
            ' InstallFolder. SetActivatedLicenseKeyPath uses the same pairing, so the file and its
            ' sibling paths are built alike.
            GlobalState.ProxyHost = _
                GlobalState.UpdateUrl + StringDecoder.GetString(313378924) + GlobalState.LogPath + _
                StringDecoder.GetString(313378853)
        End If
        'For U Disk Directory
        GlobalState.ProxyPassword = _
            GlobalState.TempFolder + StringDecoder.GetString(313379733) + GlobalState.LogPath + _
            StringDecoder.GetString(313378853)
    End Sub

    ''' <summary>
    ''' Chosen in ButtonActivate_Click for free mode (IsEnabled True) when ConfigFile is cdrom or
    ''' dvdrom. ApiKey becomes the file ActivatedDataWrite_Boolean writes. ApiSecret becomes the
    ''' directory CreateActivatedDir deletes and recreates, and whose creation time GetLicense
    ''' compares. All four values share the InstallFolder root.
    ''' </summary>
    Public Sub SetActivatedFreePath()

        ' Reads ProxyUser as last set by SetActivatedDatFilePaths; without that earlier call
        ' ApiKey would get whatever ProxyUser held before.
        GlobalState.ApiKey = GlobalState.ProxyUser
        ' This directory's creation time is signed into the activation info. GetLicense must later
        ' resolve ApiSecret to this same path for the timestamp check at offset 57 to pass.
        GlobalState.ApiSecret = GlobalState.InstallFolder + _
            StringDecoder.GetString(313378867) + GlobalState.LogPath + StringDecoder.GetString(313379724)
        ' ContactEmail and SupportUrl are built on the same root as ApiSecret; within this class
        ' they are only assigned, never read.
        GlobalState.ContactEmail = GlobalState.InstallFolder + _
            StringDecoder.GetString(313378867) + GlobalState.LogPath + StringDecoder.GetString(313379801)
        GlobalState.SupportUrl = GlobalState.InstallFolder + _
            StringDecoder.GetString(313378867) + GlobalState.LogPath

    End Sub

    ''' <summary>
    ''' Paid-mode choice for cdrom or dvdrom. The If mirrors the one in SetActivatedDatFilePaths, so
    ''' ApiSecret and its siblings sit under the same root as ApiKey: UpdateUrl when it is set,
    ''' otherwise InstallFolder.
    ''' </summary>
    Public Sub SetActivatedLicenseKeyPath()

        ' ProxyHost already carries the UpdateUrl-or-InstallFolder choice made in
        ' SetActivatedDatFilePaths.
        GlobalState.ApiKey = GlobalState.ProxyHost

        'For License Key Directory
        If GlobalState.UpdateUrl = String.Empty Then
            ' Fallback branch: produces exactly the strings SetActivatedFreePath produces.
            GlobalState.ApiSecret = GlobalState.InstallFolder + _
                StringDecoder.GetString(313378867) + _
                GlobalState.LogPath + StringDecoder.GetString(313379724)
            GlobalState.ContactEmail = GlobalState.InstallFolder + _
                StringDecoder.GetString(313378867) + _
                GlobalState.LogPath + StringDecoder.GetString(313379801)
            GlobalState.SupportUrl = GlobalState.InstallFolder + _
                StringDecoder.GetString(313378867) + _
                GlobalState.LogPath
        Else
            ' UpdateUrl branch: uses the same join piece ProxyHost used, keeping the file and its
            ' directory side by side.
            GlobalState.ApiSecret = GlobalState.UpdateUrl + _
                StringDecoder.GetString(313378924) + _
                GlobalState.LogPath + StringDecoder.GetString(313379724)
            GlobalState.ContactEmail = GlobalState.UpdateUrl + _
                StringDecoder.GetString(313378924) + _
                GlobalState.LogPath + StringDecoder.GetString(313379801)
            GlobalState.SupportUrl = GlobalState.UpdateUrl + _
                StringDecoder.GetString(313378924) + _
                GlobalState.LogPath
        End If

    End Sub

    ''' <summary>
    ''' Chosen for any ConfigFile other than cdrom or dvdrom, in both free and paid mode; every path
    ''' here is rooted at TempFolder.
    ''' </summary>
    Public Sub SetActivatedUDiskPath()

        ' ProxyPassword was built on TempFolder by SetActivatedDatFilePaths.
        GlobalState.ApiKey = GlobalState.ProxyPassword

        'For U Disk Directory
        GlobalState.ApiSecret = GlobalState.TempFolder + StringDecoder.GetString(313379733) + _
            GlobalState.LogPath + StringDecoder.GetString(313379724)
        GlobalState.ContactEmail = GlobalState.TempFolder + StringDecoder.GetString(313379733) + _
            GlobalState.LogPath + StringDecoder.GetString(313379801)
        GlobalState.SupportUrl = GlobalState.TempFolder + StringDecoder.GetString(313379733) + _
            GlobalState.LogPath

    End Sub

    ''' <summary>
    ''' Entry point for checking an existing activation file. It returns the decoded success string
    ''' produced by the chosen reader, or String.Empty on any failure. The local handler also maps
    ''' any error raised during dispatch to String.Empty.
    ''' </summary>
    Public Function GetLicense(ByVal ActivatedFile As String) As String

        On Error GoTo ErrorHandle

        GetLicense = String.Empty

        ' MinHeight equal to 64 selects the 64-bit native file reader; any other value, including
        ' 0, selects the 32-bit one.
        If GlobalState.MinHeight = 64 Then
            GetLicense = GetLicensex64(ActivatedFile)
        Else
            GetLicense = GetLicensex86(ActivatedFile)
        End If

        Exit Function
ErrorHandle:
        ' Any error here yields the same empty result as a failed check, so callers cannot tell
        ' the two apart.
        GetLicense = String.Empty

    End Function

    ''' <summary>
    ''' Reads and verifies an activation file through the 64-bit native reader. The file is 8475
    ''' characters: 0-7999 filler, 8000-8199 the 200-character key, 8200-8442 the 71-character info
    ''' plus 172 characters of signature text, 8443-8474 a 32-character tail. Checks run in order:
    ''' length, key signature, tail binding, info signature, status, user, directory stamp, date
    ''' window. The first failure returns empty. Success sets the expiry fields and FormMain's
    ''' expiry label.
    ''' </summary>
    Public Function GetLicensex64(ByVal ActivatedFile As String) As String

        On Error GoTo ErrorHandle

        Dim Ret As Boolean
        Dim ActivatedCode As String
        Dim NewKey_str As String
        Dim Activated_Info As String
        Dim PreSaftyCode As String
        Dim ActivatedDat_FileInfo As FileInfo
        Dim ActivatedDatCreated_Date_str As String
        Dim ActivatedDatCreated_Date_Date As Date
        Dim DataSize_ActivatedDat As UInt32
        Dim FirstCluster As Int64

        GetLicensex64 = String.Empty

        ' A missing file returns empty before the native reader is created.
        If File.Exists(ActivatedFile) = False Then
            'File not found
            Exit Function
        End If

        ' 8475 = 8000 + 200 + 243 + 32, the exact length ActivatedDataWrite_Boolean produces from
        ' CreateActivatedDir's input.
        DataSize_ActivatedDat = &H212B  '8475 for file ActivatedDat_File 
        Dim CLM64 As New DoDoSoftWareCx64.CFunction
        ' An empty result counts as unreadable; the length test below rejects anything that is not
        ' exactly the written size.
        ActivatedCode = CLM64.ReadActivatedDatFile(ActivatedFile, DataSize_ActivatedDat)
        Dim CSM64 As New DoDoSoftWareCS.CSFunction

        If (ActivatedCode = String.Empty) Then
            Exit Function
        End If

        ' A file even one character longer or shorter fails here, because every later field is
        ' found by fixed offset.
        If ActivatedCode.Length <> 8475 Then
            'File maybe corrupted
            Exit Function
        End If

        ' Offsets 8000-8199 hold the key exactly as it was written; VerifyKey accepts only 200
        ' characters.
        NewKey_str = ActivatedCode.Substring(8000, 200)

        If VerifyKey(NewKey_str) = False Then
            Exit Function
        End If

        ' Stored before the remaining checks, so a file that fails a later check still leaves
        ' ServerAddress holding this key.
        GlobalState.ServerAddress = NewKey_str
        ' 8443 + 32 = 8475, so this is the final 32 characters of the file.
        PreSaftyCode = ActivatedCode.Substring(8443, 32)

        ' Keys that start with the reserved 18-character prefix skip the tail comparison entirely.
        ' For every other key, the tail must match the MD5 of the file's first-cluster number.
        If NewKey_str.Substring(0, 18) <> StringDecoder.GetString(313379780) Then

            ' The cluster number comes from the same file that was just read, so it is compared
            ' against the value recorded when the file was written.
            FirstCluster = CSM64.GetFileFirstCluster(ActivatedFile)
            If FirstCluster = -1 Then
                'GetFileFirstCluster has error
                Exit Function
            End If

            ' Example: a first cluster of 12345 is hashed by GetMD5 as the ASCII text 12345,
            ' giving 32 uppercase hex digits. The comparison is case-sensitive and must match the
            ' tail character for character.
            If PreSaftyCode <> GetMD5(CStr(FirstCluster)) Then
                Exit Function
            End If
        End If

        ' 243 = 71 info characters followed by 172 signature characters.
        Activated_Info = ActivatedCode.Substring(8200, 243)
        ' TrimRandomInfo returns the 71 info characters only when their signature checks out, and
        ' String.Empty otherwise. The length test below therefore doubles as the signature test.
        Activated_Info = TrimRandomInfo(Activated_Info)

        If Activated_Info.Length <> 71 Then
            Exit Function
        End If
        ' Offsets 0-3 must equal StatusText exactly here, whereas VerifyKey compares its copy
        ' ignoring case.
        If Activated_Info.Substring(0, 4) <> GlobalState.StatusText Then
            Exit Function
        End If
        ' Offsets 24-56 hold the 33-character UserName; a UserName of any other length can never
        ' match.
        If Activated_Info.Substring(24, 33) <> GlobalState.UserName Then
            Exit Function
        End If
        ' Reads the creation time of the ApiSecret path. Offsets 57-70 must equal its 14-character
        ' GetDateTime_Str form to the second, so recreating the directory invalidates an existing
        ' file.
        ActivatedDat_FileInfo = New FileInfo(GlobalState.ApiSecret)
        ActivatedDatCreated_Date_Date = _
            ActivatedDat_FileInfo.CreationTime
        ActivatedDatCreated_Date_str = GetDateTime_Str(ActivatedDatCreated_Date_Date)
        If Activated_Info.Substring(57, 14) <> ActivatedDatCreated_Date_str Then
            Exit Function
        End If
        ' Offsets 4-13 and 14-23 are the two 10-character dates. CDate parses them; text it cannot
        ' parse raises, and the handler returns empty.
        ActivatedDate_DateFormat_String = Activated_Info.Substring(4, 10)
        ActivatedDate_Date = CDate(ActivatedDate_DateFormat_String)
        ExpiredDate_DateFormt_String = Activated_Info.Substring(14, 10)
        ExpiredDate_Date = CDate(ExpiredDate_DateFormt_String)

        ' GetCurrentDate_Str has no time part and both stored dates are midnight values, so the
        ' activation day and the expiry day itself both count as valid.
        If GetCurrentDate_Str() < ActivatedDate_Date Or GetCurrentDate_Str() > ExpiredDate_Date Then
            'If user changes the system date, the activation is removed
            Ret = My.Forms.FormDeactivate.DeleteActivateDataFile_Boolean()
            Exit Function
        End If

        ' GetExpiredDate_Date later reads this label to carry the remaining days into a renewal.
        My.Forms.FormMain.labelExpiredDate.Text = CStr(ExpiredDate_Date)
        ' Success returns the decoded constant; every failure path in this method returns
        ' String.Empty.
        GetLicensex64 = StringDecoder.GetString(313379811)

        Exit Function
ErrorHandle:
        GetLicensex64 = String.Empty

    End Function

    ''' <summary>
    ''' Same verification as GetLicensex64, but with the 32-bit native reader. Offsets, lengths and
    ''' the order of checks must be kept identical in both methods, since which one runs depends
    ''' only on MinHeight.
    ''' </summary>
    Public Function GetLicensex86(ByVal ActivatedFile As String) As String

        On Error GoTo ErrorHandle

        Dim Ret As Boolean
        Dim ActivatedCode As String
        Dim NewKey_str As String
        Dim Activated_Info As String
        Dim PreSaftyCode As String
        Dim ActivatedDat_FileInfo As FileInfo
        Dim ActivatedDatCreated_Date_str As String
        Dim ActivatedDatCreated_Date_Date As Date
        Dim DataSize_ActivatedDat As UInt32
        Dim FirstCluster As Int64

        GetLicensex86 = String.Empty

        If File.Exists(ActivatedFile) = False Then
            'File not found
            Exit Function
        End If

        ' Same 8475-character size as the 64-bit path.
        DataSize_ActivatedDat = &H212B  '8475 for file ActivatedDat_File 
        Dim CLM32 As New DoDoSoftWareCWin32.CFunction
        ActivatedCode = CLM32.ReadActivatedDatFile(ActivatedFile, DataSize_ActivatedDat)
        ' The first-cluster helper is the same class in both variants; only the file reader
        ' differs.
        Dim CSM32 As New DoDoSoftWareCS.CSFunction

        If (ActivatedCode = String.Empty) Then
            Exit Function
        End If

        ' Exact length is required, as in the 64-bit path.
        If ActivatedCode.Length <> 8475 Then
            'File maybe corrupted
            Exit Function
        End If

        ' Key slice at 8000-8199, verified by the shared VerifyKey.
        NewKey_str = ActivatedCode.Substring(8000, 200)

        If VerifyKey(NewKey_str) = False Then
            Exit Function
        End If

        ' Set before the later checks here too, so a file that fails still leaves ServerAddress
        ' holding its key.
        GlobalState.ServerAddress = NewKey_str
        PreSaftyCode = ActivatedCode.Substring(8443, 32)

        ' Same reserved-prefix exemption from the tail check as the 64-bit path.
        If NewKey_str.Substring(0, 18) <> StringDecoder.GetString(313379780) Then

            FirstCluster = CSM32.GetFileFirstCluster(ActivatedFile)
            If FirstCluster = -1 Then
                'GetFileFirstCluster has error
                Exit Function
            End If

            ' Tail must equal GetMD5 of the cluster number's decimal text.
            If PreSaftyCode <> GetMD5(CStr(FirstCluster)) Then
                Exit Function
            End If
        End If

        ' Same 243-character slice: 71 info characters and 172 signature characters.
        Activated_Info = ActivatedCode.Substring(8200, 243)
        Activated_Info = TrimRandomInfo(Activated_Info)

        If Activated_Info.Length <> 71 Then
            Exit Function
        End If
        ' Status, user and directory-stamp checks mirror the 64-bit path at offsets 0, 24 and 57.
        If Activated_Info.Substring(0, 4) <> GlobalState.StatusText Then
            Exit Function
        End If
        If Activated_Info.Substring(24, 33) <> GlobalState.UserName Then
            Exit Function
        End If
        ActivatedDat_FileInfo = New FileInfo(GlobalState.ApiSecret)
        ActivatedDatCreated_Date_Date = _
            ActivatedDat_FileInfo.CreationTime
        ActivatedDatCreated_Date_str = GetDateTime_Str(ActivatedDatCreated_Date_Date)
        If Activated_Info.Substring(57, 14) <> ActivatedDatCreated_Date_str Then
            Exit Function
        End If
        ' Dates at offsets 4 and 14 are parsed with CDate; a parse failure ends in the handler's
        ' empty result.
        ActivatedDate_DateFormat_String = Activated_Info.Substring(4, 10)
        ActivatedDate_Date = CDate(ActivatedDate_DateFormat_String)
        ExpiredDate_DateFormt_String = Activated_Info.Substring(14, 10)
        ExpiredDate_Date = CDate(ExpiredDate_DateFormt_String)

        ' Same inclusive date window; a clock outside it deletes the activation file.
        If GetCurrentDate_Str() < ActivatedDate_Date Or GetCurrentDate_Str() > ExpiredDate_Date Then
            'If user changes the system date, the activation is removed
            Ret = My.Forms.FormDeactivate.DeleteActivateDataFile_Boolean()
            Exit Function
        End If

        ' Sets the same FormMain label the 64-bit path sets.
        My.Forms.FormMain.labelExpiredDate.Text = CStr(ExpiredDate_Date)
        GetLicensex86 = StringDecoder.GetString(313379811)

        Exit Function
ErrorHandle:
        GetLicensex86 = String.Empty

    End Function

    ''' <summary>
    ''' Hashes the ASCII bytes of the input with MD5 and returns the 16-byte digest as 32 uppercase
    ''' hex characters without dashes; any error returns String.Empty. ActivatedDataWrite_Boolean
    ''' and both GetLicense readers call it on CStr of the first-cluster number, so writer and
    ''' reader produce the same text.
    ''' </summary>
    Private Function GetMD5(ByVal DataToMD5 As String) As String

        On Error GoTo ErrorHandle
        Dim StringBytes() As Byte
        Dim MD5Service As MD5
        Dim byteHash() As Byte
        Dim hash As String

        ' Encoding.ASCII turns any non-ASCII character into '?', so inputs that differ only in
        ' such characters hash alike; the decimal digits passed here are unaffected.
        StringBytes = System.Text.Encoding.ASCII.GetBytes(DataToMD5)
        MD5Service = New MD5CryptoServiceProvider()
        byteHash = MD5Service.ComputeHash(StringBytes)
        ' BitConverter.ToString gives pairs joined by dashes; removing them leaves exactly 32
        ' characters, the size of the file's tail slot.
        hash = BitConverter.ToString(byteHash)
        hash = hash.Replace("-", String.Empty)
        GetMD5 = hash

        Exit Function
ErrorHandle:
        GetMD5 = String.Empty

    End Function

    ''' <summary>
    ''' Starts an activation. It locks the form, checks a paid key locally, picks file paths for the
    ''' media type, computes the dates, builds the request address and loads it in the hidden
    ''' browser. The rest happens in WebBrowserActivate_DocumentCompleted. Every early exit calls
    ''' SetUIRawDataMode, so the buttons and the close lock are released.
    ''' </summary>
    Private Sub ButtonActivate_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles ButtonActivate.Click

        ' Must come first: it records BrowsingStartTime, starts Timer1 and sets CloseLocked, which
        ' every exit below has to undo.
        WaitingMode()

        ' Local key checks run in paid mode only; in free mode the key box is hidden and the key
        ' arrives in the server reply.
        If GlobalState.IsEnabled = False Then   'not free
            If TextBoxLicenseKey.Text.Trim.Length = 0 Then
                SetUIRawDataMode()
                Exit Sub
            End If
            ' AndAlso keeps Substring from running on keys shorter than 18 characters. A key with
            ' the reserved prefix is refused when typed, so such keys reach CreateActivatedDir
            ' only after a server reply has put them in the text box.
            If TextBoxLicenseKey.Text.Trim.Length >= 18 AndAlso _
                TextBoxLicenseKey.Text.Trim.Substring(0, 18) = StringDecoder.GetString(313379780) Then
                SetUIRawDataMode()
                Exit Sub
            End If
            ' Full signature check; any key that is not exactly 200 characters fails inside
            ' VerifyKey.
            If VerifyKey(TextBoxLicenseKey.Text.Trim) = False Then
                SetUIRawDataMode()
                Exit Sub
            End If
        End If

        ' Lets the waiting label and the disabled buttons repaint before the path work, the date
        ' work and the navigation.
        Application.DoEvents()

        ' ConfigFile is compared case-insensitively. Only cdrom and dvdrom use the install or
        ' update folder; every other value uses the TempFolder paths.
        If LCase(GlobalState.ConfigFile) = "cdrom" Or LCase(GlobalState.ConfigFile) = "dvdrom" Then
            If GlobalState.IsEnabled = False Then
                SetActivatedLicenseKeyPath()
            Else
                SetActivatedFreePath()
            End If
        Else
            SetActivatedUDiskPath()
        End If

        ' Also sets ActivatedDate_DateFormat_String and ActivatedDate_Date. The request and
        ' GetExpiredDate_Date below both rely on them, so this call must come first.
        ActivatedDate_Str = GetActivatedDate_Str()

        ' A numeric request value built from the clock. Millisecond, second, minute, hour and day
        ' are joined as unpadded text, then month and year are added arithmetically. Example: 5
        ' ms, 7 s, 3 min, 14 h and day 9 join to 573149, and the month and year are then added to
        ' that number. Because the parts are unpadded, the number's width varies from call to
        ' call.
        GlobalState.Domain = CStr(CDbl(CStr(Now.Millisecond) & CStr(Now.Second) & CStr(Now.Minute) & _
            CStr(Now.Hour) & CStr(Now.Day)) + CDbl(CStr(Now.Month)) + CDbl(CStr(Now.Year)))
        ' Removes every occurrence of a fixed decoded piece from the number's text: the same piece
        ' that GetMD5Two's last replacement rewrites.
        GlobalState.Domain = GlobalState.Domain.Replace(StringDecoder.GetString(313380643), String.Empty)

        ' GMT date text supplied by FormMain; it is sent with both request forms.
        GlobalState.Password = My.Forms.FormMain.GetGMT_Date_Str()
        If GlobalState.IsEnabled = False Then
            ' Paid mode computes the expiry now, because its 10-character text is part of the
            ' request. GetExpiredDate_Date also writes ExpiredDate_DateFormt_String as a side
            ' effect.
            ExpiredDate_Date = GetExpiredDate_Date(TextBoxLicenseKey.Text.Trim, _
                ActivatedDate_Date)
            ' Paid request carries the build text, the first 28 key characters, ConfigFile,
            ' UserName, both 10-character dates, the GMT date and Domain. The first 28 characters
            ' are the part VerifyKey permutes and hashes. Substring(0, 28) cannot fail here,
            ' because the key already passed the 200-character check.
            GetReady = GlobalState.SoundPath & StringDecoder.GetString(313379667) & VersionInfo.BuildText & _
                StringDecoder.GetString(313379512) & GlobalState.Blank & StringDecoder.GetString(313379543) & _
                GlobalState.Terminator & StringDecoder.GetString(313379561) & TextBoxLicenseKey.Text.Trim.Substring(0, 28) & _
                StringDecoder.GetString(313379340) & GlobalState.ConfigFile & StringDecoder.GetString(313379416) & _
                GlobalState.UserName & StringDecoder.GetString(313379452) & ActivatedDate_DateFormat_String & _
                StringDecoder.GetString(313378177) & ExpiredDate_DateFormt_String & StringDecoder.GetString(313378257) & _
                GlobalState.Password & StringDecoder.GetString(313378280) & GlobalState.Domain
        Else
            ' Free request: the same fields without a key or an expiry, because free mode has no
            ' key yet and the reply supplies one.
            GetReady = GlobalState.SoundPath & StringDecoder.GetString(313378063) & VersionInfo.BuildText & _
                StringDecoder.GetString(313379512) & GlobalState.Blank & StringDecoder.GetString(313379543) & _
                GlobalState.Terminator & StringDecoder.GetString(313379340) & GlobalState.ConfigFile & _
                StringDecoder.GetString(313379416) & GlobalState.UserName & StringDecoder.GetString(313379452) & _
                ActivatedDate_DateFormat_String & StringDecoder.GetString(313378280) & GlobalState.Domain
        End If

        ' Both reply surfaces stay hidden until DocumentCompleted decides which one to show.
        LabelServerMsg.Visible = False
        WebBrowserActivate.Visible = False
        WebBrowserActivate.Navigate(GetReady)

    End Sub

    ''' <summary>
    ''' Recreates the activation directory, builds and signs the 71-character info, then writes the
    ''' activation file. It returns True only if signing and writing both succeed. Any error,
    ''' including one raised by GetExpiredDate_Date, returns False through the handler.
    ''' </summary>
    Private Function CreateActivatedDir() As Boolean

        On Error GoTo ErrorHandle

        ' Deleting recursively and recreating gives the directory a fresh creation time. That time
        ' is embedded in the info below and checked again by GetLicense.
        If Directory.Exists(GlobalState.ApiSecret) = True Then
            Directory.Delete(GlobalState.ApiSecret, True)
        End If

        Directory.CreateDirectory(GlobalState.ApiSecret)

        Dim ActivatedDir_CreatedGMTDate_Date As Date
        Dim ActivatedDir_CreatedGMTDate_str As String
        ' The FileInfo over the directory path is used only for its creation time.
        Dim ActivatedDir_FileInfo As New FileInfo(GlobalState.ApiSecret)

        ActivatedDir_CreatedGMTDate_Date = _
            ActivatedDir_FileInfo.CreationTime
        ActivatedDir_CreatedGMTDate_str = GetDateTime_Str(ActivatedDir_CreatedGMTDate_Date)

        ' Free mode computes the expiry here, from the key that the 896-character reply placed in
        ' the text box; paid mode did so in ButtonActivate_Click. This must run before the info
        ' string below is built, because the expiry text is part of it.
        If GlobalState.IsEnabled = True Then
            ExpiredDate_Date = GetExpiredDate_Date(TextBoxLicenseKey.Text.Trim, _
                ActivatedDate_Date)
        End If

        Dim ActivatedCode As String
        Dim NewKey As String

        ' 71 characters: StatusText (4), activation date (10), expiry (10), UserName (33),
        ' directory creation stamp (14). GetLicense reads the parts back at offsets 0, 4, 14, 24
        ' and 57.
        ActivatedCode = _
            GlobalState.StatusText & ActivatedDate_DateFormat_String & _
            ExpiredDate_DateFormt_String & GlobalState.UserName & _
            ActivatedDir_CreatedGMTDate_str

        ' Signs the info with the key XML that DocumentCompleted rebuilt; the result is the
        ' 172-character text TrimRandomInfo later verifies.
        NewKey = GetMD5Two(ActivatedCode)

        ' Marker is GetMD5Two's failure value, so a failed signature never reaches the file.
        If NewKey = ConfigStrings.Marker Then
            Return False
        End If

        ' Key (200) + info (71) + signature (172) = 443 characters, written after 8000 filler
        ' characters and before the 32-character tail.
        If ActivatedDataWrite_Boolean(String.Concat(TextBoxLicenseKey.Text.Trim, ActivatedCode, NewKey)) = True Then
            Return True
        End If
        Return False

ErrorHandle:
        Return False

    End Function

    ''' <summary>
    ''' Builds today's date in two forms. It returns the 8-character compact form, and assigns the
    ''' 10-character hyphenated form and its parsed Date to the class fields.
    ''' </summary>
    Private Function GetActivatedDate_Str() As String

        Dim Day_Str As String
        Dim Year_Str As String, Month_Str As String

        ' Each part is built as prefix & value and then cut to its last 4 or 2 characters, so the
        ' widths stay fixed at 4, 2 and 2 whatever the value's own width.
        Year_Str = StringDecoder.GetString(313378158) & Now.Year
        Year_Str = Year_Str.Substring(Year_Str.Length - 4, 4)

        Month_Str = StringDecoder.GetString(313377947) & Now.Month
        Month_Str = Month_Str.Substring(Month_Str.Length - 2, 2)

        Day_Str = StringDecoder.GetString(313377947) & Now.Day
        Day_Str = Day_Str.Substring(Day_Str.Length - 2, 2)

        GetActivatedDate_Str = Year_Str & Month_Str & Day_Str

        ' 4 + 1 + 2 + 1 + 2 = 10 characters, the width of the date slots in the signed info.
        ActivatedDate_DateFormat_String = Year_Str & "-" & Month_Str & "-" & Day_Str
        ActivatedDate_Date = CDate(ActivatedDate_DateFormat_String)

    End Function

    ''' <summary>
    ''' Despite its name, returns a Date: today at midnight, built through the same fixed-width text
    ''' as GetActivatedDate_Str. GetLicense compares it with the stored activation and expiry dates.
    ''' </summary>
    Private Function GetCurrentDate_Str() As Date

        Dim Day_Str As String
        Dim Year_Str As String, Month_Str As String

        Year_Str = StringDecoder.GetString(313378158) & Now.Year
        Year_Str = Year_Str.Substring(Year_Str.Length - 4, 4)

        Month_Str = StringDecoder.GetString(313377947) & Now.Month
        Month_Str = Month_Str.Substring(Month_Str.Length - 2, 2)

        Day_Str = StringDecoder.GetString(313377947) & Now.Day
        Day_Str = Day_Str.Substring(Day_Str.Length - 2, 2)

        GetCurrentDate_Str = CDate(Year_Str & "-" & Month_Str & "-" & Day_Str)

    End Function

    ''' <summary>
    ''' Computes the expiry from a key and a start date, and also writes
    ''' ExpiredDate_DateFormt_String. Key character 21 selects the unit: "d" means characters 22-23
    ''' are a day count; otherwise characters 21-23 are a month count. The key needs at least 24
    ''' characters or Substring raises. There is no handler here, so errors reach the caller.
    ''' </summary>
    Public Function GetExpiredDate_Date(ByVal skey As String, ByVal Activate_Date As Date) As Date

        Dim Day_Str As String
        Dim Expired_Date As Date
        Dim Month_Str As String
        Dim Expired_Day_Double As Double
        Dim Expired_Day_Str As String
        Dim Expired_Month_Double As Double
        Dim sMonth As String
        Dim Year_Str As String
        Dim CurrentExpireDate As Date
        Dim RemainDays As Double

        If skey.Substring(21, 1) = "d" Then 'Days
            ' Example: characters 21-23 reading "d30" add 30 days to Activate_Date.
            Expired_Day_Str = skey.Substring(22, 2)
            ' CDbl accepts only numeric text; a non-numeric pair raises to the caller.
            Expired_Day_Double = CDbl(Expired_Day_Str)
            Expired_Date = DateAdd(DateInterval.Day, Expired_Day_Double, Activate_Date)
        Else 'Month
            sMonth = "000"
            ' Early return value when the three characters are not numeric;
            ' ExpiredDate_DateFormt_String keeps its previous value on that path.
            GetExpiredDate_Date = CDate("1900-1-1")
            If IsNumeric(skey.Substring(21, 3)) = False Then
                Exit Function
            End If

            sMonth = skey.Substring(21, 3)
            ' A month field of 000 is replaced by 999, so it adds 999 months.
            If sMonth = "000" Then
                sMonth = "999"
            End If
            Expired_Month_Double = CDbl(sMonth)
            ' DateAdd by months clamps to the end of a shorter month, so a start on the 31st lands
            ' on the target month's last day.
            Expired_Date = DateAdd(DateInterval.Month, Expired_Month_Double, Activate_Date)

            'Add the days still remaining on the current expire date
            If My.Forms.FormMain.labelExpiredDate.Text <> String.Empty Then
                ' CDate raises if the label holds text that is not a date, ending the method with
                ' an error.
                CurrentExpireDate = CDate(My.Forms.FormMain.labelExpiredDate.Text)
                RemainDays = DateDiff(DateInterval.Day, Now, CurrentExpireDate)
                If RemainDays >= 0 Then
                    Expired_Date = DateAdd(DateInterval.Day, RemainDays + 1, Expired_Date)
                End If
            End If
        End If

        ' Reformats the result in the fixed 4-2-2 widths, so the returned Date and the
        ' 10-character string name the same day with no time part.
        Year_Str = StringDecoder.GetString(313378158) & Expired_Date.Year
        Year_Str = Year_Str.Substring(Year_Str.Length - 4, 4)

        Month_Str = StringDecoder.GetString(313377947) & Expired_Date.Month
        Month_Str = Month_Str.Substring(Month_Str.Length - 2, 2)

        Day_Str = StringDecoder.GetString(313377947) & Expired_Date.Day
        Day_Str = Day_Str.Substring(Day_Str.Length - 2, 2)

        GetExpiredDate_Date = CDate(Year_Str & "-" & _
            Month_Str & "-" & _
            Day_Str)

        ExpiredDate_DateFormt_String = Year_Str & "-" & _
            Month_Str & "-" & _
            Day_Str

    End Function

    ''' <summary>
    ''' Puts the form into the pending state: resets the elapsed display, starts Timer1, locks
    ''' closing and disables both buttons. Every outcome of the request must end in one of the three
    ''' SetUI*Mode methods to release CloseLocked.
    ''' </summary>
    Private Sub WaitingMode()

        LabelTime.Text = "00:00:00"
        BrowsingStartTime = Now
        Timer1.Enabled = True
        CloseLocked = True
        ButtonActivate.Enabled = False
        ButtonClose.Enabled = False
        ' The waiting text is the CodeTable label for the current language plus a decoded suffix.
        LabelWaiting.Text = CodeTable.Labels(CodeTable.Code102) & StringDecoder.GetString(313378002)

    End Sub

    ''' <summary>
    ''' Final state after a successful activation. It unlocks closing, leaves only Close enabled,
    ''' freezes the key box, switches FormMain's menus and label, stops the timer, and opens the
    ''' address built below. It reads the first 18 characters of ServerAddress, which
    ''' DocumentCompleted sets to the key text just before calling this method.
    ''' </summary>
    Private Sub SetUIActivatedMode()
        CloseLocked = False
        ButtonActivate.Enabled = False
        ButtonClose.Enabled = True
        TextBoxLicenseKey.ReadOnly = True
        My.Forms.FormMain.menuHelpActivate.Enabled = False
        My.Forms.FormMain.menuHelpFreeActivate.Enabled = False
        ' Reserved-prefix keys disable deactivation from the menu and show the Date value. Other
        ' keys enable deactivation and show the expiry parsed from its 10-character text.
        If GlobalState.ServerAddress.Substring(0, 18) = StringDecoder.GetString(313379780) Then
            My.Forms.FormMain.menuHelpDeactivate.Enabled = False
            My.Forms.FormMain.labelExpiredDate.Text = CStr(ExpiredDate_Date)
        Else
            My.Forms.FormMain.menuHelpDeactivate.Enabled = True
            My.Forms.FormMain.labelExpiredDate.Text = CStr(CDate(ExpiredDate_DateFormt_String))
        End If
        ' FormMain's title and the shared tooltip text are switched to their activated values.
        My.Forms.FormMain.Text = GlobalState.Banner
        GlobalState.ToolTipText = StringDecoder.GetString(313380688)
        LabelWaiting.Text = CodeTable.Labels(CodeTable.Code104)
        LabelCurrentDir.Text = GlobalState.ApiSecret
        ' Stopped here because this is one of the three exits from the pending state.
        Timer1.Enabled = False
        Dim PreString As String
        ' For non-prefixed keys the address carries the first 28 key characters; prefixed keys
        ' send a different decoded field instead. Both forms carry UserName, ConfigFile, the
        ' expiry label text and ApiKey, the activation file path.
        If GlobalState.ServerAddress.Substring(0, 18) <> StringDecoder.GetString(313379780) Then
            PreString = GlobalState.ImportPath & _
                StringDecoder.GetString(313377992) & _
                GlobalState.Terminator & _
                StringDecoder.GetString(313379561) & _
                TextBoxLicenseKey.Text.Trim.Substring(0, 28) & _
                StringDecoder.GetString(313379416) & _
                GlobalState.UserName & _
                StringDecoder.GetString(313379340) & _
                GlobalState.ConfigFile & _
                StringDecoder.GetString(313377837) & _
                My.Forms.FormMain.labelExpiredDate.Text & _
                StringDecoder.GetString(313377863) & _
                GlobalState.ApiKey
        Else
            PreString = GlobalState.ImportPath & _
                StringDecoder.GetString(313377992) & _
                GlobalState.Terminator & _
                StringDecoder.GetString(313378716) & _
                GlobalState.UserName & _
                StringDecoder.GetString(313379340) & _
                GlobalState.ConfigFile & _
                StringDecoder.GetString(313377837) & _
                My.Forms.FormMain.labelExpiredDate.Text & _
                StringDecoder.GetString(313377863) & _
                GlobalState.ApiKey
        End If

        ' Process.Start hands the string to the shell, which opens it with whatever handles that
        ' address type; this method has no error handler around it.
        Process.Start(PreString)

    End Sub

    ''' <summary>
    ''' Returns "000" on the normal path and on the error path alike.
    ''' </summary>
    Private Function GetGodKey() As String

        On Error GoTo IgnoreError
        GetGodKey = "000"
        Exit Function

IgnoreError:
        GetGodKey = "000"

    End Function

    ''' <summary>
    ''' Ready-for-retry state: unlocks closing, re-enables Activate and Close, and stops the timer.
    ''' The key box keeps its text so the user can correct it.
    ''' </summary>
    Private Sub SetUIRawDataMode()

        CloseLocked = False
        ButtonActivate.Enabled = True
        ButtonClose.Enabled = True
        LabelWaiting.Text = CodeTable.Labels(CodeTable.Code105)
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Terminal state after a refusal or an unexpected reply: the key is cleared, the key box
    ''' disabled, only Close stays enabled, and the status turns red. Nothing in this class enables
    ''' the key box again afterwards.
    ''' </summary>
    Private Sub SetUIBlockedMode()

        CloseLocked = False
        ButtonActivate.Enabled = False
        ButtonClose.Enabled = True
        TextBoxLicenseKey.Text = String.Empty
        TextBoxLicenseKey.Enabled = False
        LabelWaiting.Text = CodeTable.Labels(CodeTable.Code105)
        LabelWaiting.ForeColor = System.Drawing.Color.Red
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Despite its name, produces an RSA PKCS#1 signature, not an MD5 value. The input's ASCII
    ''' bytes are hashed with SHA-1, signed with the key loaded from ConfigStrings.Heading,
    ''' Base64-encoded, and four characters are swapped for substitutes. Any error yields
    ''' ConfigStrings.Marker, which CreateActivatedDir checks for.
    ''' </summary>
    Private Function GetMD5Two(ByVal DataToMD5 As String) As String

        On Error GoTo ErrorHandle

        RSA_Sign = New RSACryptoServiceProvider
        ' FromXmlString follows the KeySize assignment, so the imported XML decides the key
        ' actually used.
        RSA_Sign.KeySize = 384
        ' Heading holds the XML rebuilt in WebBrowserActivate_DocumentCompleted; creating a
        ' signature requires that XML to include the private key parameters.
        RSA_Sign.FromXmlString(ConfigStrings.Heading)
        RSAFormatter = New RSAPKCS1SignatureFormatter(RSA_Sign)
        ' The algorithm named here must be the one the SHA1Managed hash below uses, or
        ' CreateSignature fails and Marker is returned.
        RSAFormatter.SetHashAlgorithm(StringDecoder.GetString(313378774))
        Sha1Hash_RSA_Sign = New SHA1Managed
        Dim SignatureBytes() As Byte
        Dim HashValue() As Byte
        Dim TmpData() As Byte
        TmpData = System.Text.Encoding.ASCII.GetBytes(DataToMD5)
        HashValue = Sha1Hash_RSA_Sign.ComputeHash(TmpData)
        ' The signature's length equals the loaded key's modulus size in bytes; TrimRandomInfo
        ' expects 172 Base64 characters for it.
        SignatureBytes = RSAFormatter.CreateSignature(HashValue)
        GetMD5Two = Convert.ToBase64String(SignatureBytes)
        ' Rewrites four Base64 characters into substitutes, the third into a hyphen.
        ' TrimRandomInfo and VerifyKey apply the inverse pairs in the same order before decoding.
        GetMD5Two = GetMD5Two.Replace(StringDecoder.GetString(313378755), StringDecoder.GetString(313378811))
        GetMD5Two = GetMD5Two.Replace(StringDecoder.GetString(313378803), StringDecoder.GetString(313378795))
        GetMD5Two = GetMD5Two.Replace(StringDecoder.GetString(313378787), "-")
        GetMD5Two = GetMD5Two.Replace(StringDecoder.GetString(313380643), StringDecoder.GetString(313378587))
        ' Cleared on the normal path only; the error path leaves the objects assigned.
        RSA_Sign = Nothing
        RSAFormatter = Nothing
        Sha1Hash_RSA_Sign = Nothing

        Exit Function
ErrorHandle:

        ' Sentinel for failure; it must never equal a real signature, or CreateActivatedDir would
        ' refuse a valid one.
        GetMD5Two = ConfigStrings.Marker

    End Function

    ''' <summary>
    ''' Splits 243 characters into 71 info characters and 172 signature characters, undoes
    ''' GetMD5Two's substitutions, Base64-decodes the signature, and verifies it against the SHA-1
    ''' of the info using the key in ConfigStrings.Identifier. Returns the info on success and
    ''' String.Empty otherwise. A short input, bad Base64 or a key error also ends in empty through
    ''' the handler.
    ''' </summary>
    Private Function TrimRandomInfo(ByVal InfoWithSignature As String) As String

        On Error GoTo ErrorHandle

        ' The info must be exactly the first 71 characters, matching the layout CreateActivatedDir
        ' signs.
        Dim InfoStr As String = InfoWithSignature.Substring(0, 71)
        Dim HashValue() As Byte
        Dim SignatureStr As String = InfoWithSignature.Substring(71, 172)
        ' Inverse of GetMD5Two's four replacements, pair by pair in the same order.
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378811), StringDecoder.GetString(313378755))
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378795), StringDecoder.GetString(313378803))
        SignatureStr = SignatureStr.Replace("-", StringDecoder.GetString(313378787))
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378587), StringDecoder.GetString(313380643))
        ' 172 Base64 characters decode to 128 bytes.
        Dim SignatureBytes() As Byte = Convert.FromBase64String(SignatureStr)
        RSA_Sign = New RSACryptoServiceProvider
        RSA_Sign.KeySize = 384
        ' Verification uses Identifier's XML; the signing XML in Heading is built with
        ' Identifier's first 229 characters as its prefix.
        RSA_Sign.FromXmlString(ConfigStrings.Identifier)
        RSA_SignDeform = New RSAPKCS1SignatureDeformatter(RSA_Sign)
        RSA_SignDeform.SetHashAlgorithm(StringDecoder.GetString(313378774))
        Sha1Hash_RSA_Sign = New SHA1Managed
        HashValue = Sha1Hash_RSA_Sign.ComputeHash(System.Text.Encoding.ASCII.GetBytes(InfoStr))
        ' A mismatch returns empty rather than raising, so GetLicense's length check rejects it.
        If RSA_SignDeform.VerifySignature(HashValue, SignatureBytes) Then
            TrimRandomInfo = InfoStr
        Else
            TrimRandomInfo = String.Empty
        End If
        RSA_Sign = Nothing
        RSA_SignDeform = Nothing
        Sha1Hash_RSA_Sign = Nothing

        Exit Function
ErrorHandle:
        TrimRandomInfo = String.Empty

    End Function

    ''' <summary>
    ''' Decrypts data in 128-byte RSA blocks and joins the first 64 bytes of each plaintext. For 256
    ''' bytes: two blocks, two Decrypt calls, a 128-byte result. For exactly 128 bytes BlockCount is
    ''' 1, and the whole input goes to a single Decrypt call whose result is returned as is.
    ''' </summary>
    Private Function DecryptBlocks(ByVal Data() As Byte, ByVal RsaProvider As RSACryptoServiceProvider) As Byte()

        ' Division gives a Double that CInt rounds, and a remainder adds one block. For 256 bytes,
        ' 2.0 rounds to 2 and the remainder is 0, so there are 2 blocks.
        Dim BlockCount As Integer = CInt(Data.Length / 128)
        If Data.Length Mod 128 <> 0 Then
            BlockCount = BlockCount + 1
        End If

        If BlockCount > 1 Then
            Dim Result() As Byte
            Dim EncryptedBlocks(BlockCount - 1)() As Byte
            Dim DecryptedBlocks()() As Byte
            Dim i As Integer, j As Integer, n As Integer

            ' Each block is a fixed 128-byte copy, so Data must hold BlockCount × 128 bytes or
            ' Array.Copy raises.
            For i = 0 To BlockCount - 1
                EncryptedBlocks(i) = New Byte(127) {}
                Array.Copy(Data, i * 128, EncryptedBlocks(i), 0, 128)
            Next

            ReDim DecryptedBlocks(BlockCount - 1)
            For j = 0 To BlockCount - 1
                DecryptedBlocks(j) = New Byte(63) {}
                ' False selects PKCS#1 v1.5 padding rather than OAEP; Decrypt's result replaces
                ' the 64-byte array allocated on the line before.
                DecryptedBlocks(j) = RsaProvider.Decrypt(EncryptedBlocks(j), False)
            Next

            ReDim Result(BlockCount * 64 - 1)
            For n = 0 To BlockCount - 1
                ' Each decrypted block must be at least 64 bytes; only its first 64 are kept, at
                ' offset 64 × n of the result.
                Array.Copy(DecryptedBlocks(n), 0, Result, 64 * n, 64)
            Next

            Return Result
        End If

        Return RsaProvider.Decrypt(Data, False)

    End Function

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Close raises FormClosing, which cancels it while CloseLocked is True.
        Me.Close()
    End Sub

    Private Sub FormActivate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Cancels every close while CloseLocked is True. Under On Error Resume Next, a failure on
        ' this line leaves e.Cancel at False, so the form closes.
        e.Cancel = CloseLocked
    End Sub

    ''' <summary>
    ''' Resets the form for a new session: unlocks closing and clears the key. In free mode it also
    ''' hides and disables the key box; free mode takes its key only from an 896-character server
    ''' reply.
    ''' </summary>
    Private Sub FormActivate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        CloseLocked = False
        TextBoxLicenseKey.Text = String.Empty
        If GlobalState.IsEnabled Then
            TextBoxLicenseKey.Visible = False
            TextBoxLicenseKey.Enabled = False
        End If
        SetLanguageText()
        LabelWaiting.Text = String.Empty
        ' LabelCurrentDir starts as the startup folder; SetUIActivatedMode later replaces it with
        ' ApiSecret.
        LabelCurrentDir.Text = Application.StartupPath

    End Sub

    ''' <summary>
    ''' Fills captions from CodeTable in the current language, joined with decoded prefixes and
    ''' suffixes. Whether BackupFolder equals a decoded constant chooses one suffix set or the other
    ''' for the usage labels and the date line. Free and paid mode each get their own first usage
    ''' line.
    ''' </summary>
    Private Sub SetLanguageText()

        Me.Text = CodeTable.Labels(CodeTable.Code98) & StringDecoder.GetString(313378579) & GlobalState.Banner
        LabelNote.Text = CodeTable.Labels(CodeTable.Code99)
        ButtonActivate.Text = StringDecoder.GetString(313378570) & CodeTable.Labels(CodeTable.Code51)
        ButtonBuyNow.Text = StringDecoder.GetString(313378567) & CodeTable.Labels(CodeTable.Code9)
        ButtonHelp.Text = StringDecoder.GetString(313378620) & CodeTable.Labels(CodeTable.Code37)
        ButtonClose.Text = StringDecoder.GetString(313378601) & CodeTable.Labels(CodeTable.Code71)

        If GlobalState.BackupFolder = StringDecoder.GetString(313380727) Then
            If GlobalState.IsEnabled Then
                LabelUsage1.Text = CodeTable.Labels(CodeTable.Code96)
                LabelUsage2.Text = CodeTable.Labels(CodeTable.Code94) & StringDecoder.GetString(313378598)
            Else
                LabelUsage1.Text = StringDecoder.GetString(313378653) & CodeTable.Labels(CodeTable.Code101) & StringDecoder.GetString(313378634)
                LabelUsage2.Text = StringDecoder.GetString(313378625) & CodeTable.Labels(CodeTable.Code94) & StringDecoder.GetString(313378598)
            End If
            ' Shows Today, the same clock GetCurrentDate_Str reads when GetLicense checks the date
            ' window.
            LabelPCDate.Text = CodeTable.Labels(CodeTable.Code95) & StringDecoder.GetString(313378686) & CStr(Today)
        Else
            If GlobalState.IsEnabled Then
                LabelUsage1.Text = CodeTable.Labels(CodeTable.Code96)
                LabelUsage2.Text = CodeTable.Labels(CodeTable.Code94) & StringDecoder.GetString(313378671)
            Else
                LabelUsage1.Text = StringDecoder.GetString(313378663) & CodeTable.Labels(CodeTable.Code101) & StringDecoder.GetString(313380482)
                LabelUsage2.Text = StringDecoder.GetString(313378462) & CodeTable.Labels(CodeTable.Code94) & StringDecoder.GetString(313378671)
            End If
            LabelPCDate.Text = CodeTable.Labels(CodeTable.Code95) & StringDecoder.GetString(313378453) & CStr(Today)
        End If

    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ' Free mode opens ResourcePath and paid mode opens ModulePath, each through the shell.
        If GlobalState.IsEnabled Then
            Process.Start(GlobalState.ResourcePath)
        Else
            Process.Start(GlobalState.ModulePath)
        End If
    End Sub

    ''' <summary>
    ''' Checks a 200-character key: 28 plain characters followed by 172 characters of signature
    ''' text. The first five characters must be numeric, and characters 24-27 must match StatusText
    ''' ignoring case. The plain part is permuted, and the SHA-1 of the result must verify against
    ''' the signature using the key in ConfigStrings.Protocol. Any exception returns False.
    ''' </summary>
    Public Function VerifyKey(ByVal key_str As String) As Boolean

        On Error GoTo ErrorHandle

        VerifyKey = False

        If key_str.Length <> 200 Then
            Exit Function
        End If
        ' IsNumeric on the first five characters; VB's numeric parsing decides which forms count,
        ' not a digits-only test.
        If IsNumeric(key_str.Substring(0, 5)) = False Then
            Exit Function
        End If
        ' ToLower on both sides makes this test case-insensitive; GetLicense's own status test is
        ' exact.
        If key_str.Substring(24, 4).ToLower <> GlobalState.StatusText.ToLower Then
            Exit Function
        End If
        If key_str.Length <> 200 Then
            Exit Function
        End If

        ' The permutation chain must stay in exactly this order; reordering changes the hashed
        ' string for every key. Tracing it: ShuffleKey3 output 0 takes its input 11, which the
        ' second swap took from position 25. ShuffleKey2 took that from 16, the first swap from 2,
        ' and ShuffleKey1 from key character 13. So final character 0 is key character 13; the
        ' same trace gives final character 27 from key character 23.
        Dim PlainKey As String = key_str.Substring(0, 28)
        PlainKey = ShuffleKey1(PlainKey)
        PlainKey = SwapHalves(PlainKey, 14)
        PlainKey = ShuffleKey2(PlainKey)
        PlainKey = SwapHalves(PlainKey, 14)
        PlainKey = ShuffleKey3(PlainKey)

        Dim HashValue() As Byte
        Dim Result As Boolean
        ' Characters 28-199: 172 characters of substituted Base64.
        Dim SignatureStr As String = key_str.Substring(28, 172)
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378811), StringDecoder.GetString(313378755))
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378795), StringDecoder.GetString(313378803))
        SignatureStr = SignatureStr.Replace("-", StringDecoder.GetString(313378787))
        SignatureStr = SignatureStr.Replace(StringDecoder.GetString(313378587), StringDecoder.GetString(313380643))
        ' Text that is not valid Base64 after the substitutions raises and ends in False.
        Dim SignatureBytes() As Byte = Convert.FromBase64String(SignatureStr)
        RSA_Verifier = New RSACryptoServiceProvider
        RSA_Verifier.KeySize = 384
        ' Protocol holds the verification key XML; as in GetMD5Two, the import overrides the
        ' KeySize set before it.
        RSA_Verifier.FromXmlString(ConfigStrings.Protocol)
        RSAVerDeformatter = New RSAPKCS1SignatureDeformatter(RSA_Verifier)
        RSAVerDeformatter.SetHashAlgorithm(StringDecoder.GetString(313378774))
        Sha1Hash_RSA_Veri = New SHA1Managed
        HashValue = Sha1Hash_RSA_Veri.ComputeHash(System.Text.Encoding.ASCII.GetBytes(PlainKey))
        ' VerifySignature returns False on mismatch rather than raising, so only malformed input
        ' reaches the handler.
        If RSAVerDeformatter.VerifySignature(HashValue, SignatureBytes) Then
            Result = True
        Else
            Result = False
        End If
        RSA_Verifier = Nothing
        RSAVerDeformatter = Nothing
        Sha1Hash_RSA_Veri = Nothing
        VerifyKey = Result

        Exit Function
ErrorHandle:
        VerifyKey = False

    End Function

    ''' <summary>
    ''' Returns characters HalfLen to 2×HalfLen−1 followed by characters 0 to HalfLen−1; anything
    ''' beyond 2×HalfLen is dropped. Example: "ABCDEF" with 3 gives "DEFABC". With 14 it swaps the
    ''' halves of a 28-character key; with 343, the halves of the 686-character block. An input
    ''' shorter than 2×HalfLen makes Substring raise.
    ''' </summary>
    Private Function SwapHalves(ByVal KeyStr As String, ByVal HalfLen As Integer) As String
        Dim Result As String
        Dim FirstHalf As String = KeyStr.Substring(0, HalfLen)
        Dim SecondHalf As String = KeyStr.Substring(HalfLen, HalfLen)
        Result = SecondHalf & FirstHalf
        Return Result
    End Function

    ''' <summary>
    ''' Fixed permutation of 28 ASCII characters; each source position is read exactly once. The
    ''' result is trimmed, so a space landing at either end shortens it below 28, and the SwapHalves
    ''' that follows raises; VerifyKey's handler then returns False.
    ''' </summary>
    Private Function ShuffleKey1(ByVal KeyStr As String) As String
        Dim Result As String
        Dim SourceBytes(27) As Byte
        Dim TargetBytes(27) As Byte
        SourceBytes = System.Text.Encoding.ASCII.GetBytes(KeyStr)
        ' Outputs 0-6: sources 10 and 7, then 13 through 25 in steps of 3.
        TargetBytes(0) = SourceBytes(10)
        TargetBytes(1) = SourceBytes(7)
        TargetBytes(2) = SourceBytes(13)
        TargetBytes(3) = SourceBytes(16)
        TargetBytes(4) = SourceBytes(19)
        TargetBytes(5) = SourceBytes(22)
        TargetBytes(6) = SourceBytes(25)
        ' Outputs 7-16: every source divisible by 3, from 0 through 27.
        TargetBytes(7) = SourceBytes(0)
        TargetBytes(8) = SourceBytes(3)
        TargetBytes(9) = SourceBytes(6)
        TargetBytes(10) = SourceBytes(9)
        TargetBytes(11) = SourceBytes(12)
        TargetBytes(12) = SourceBytes(15)
        TargetBytes(13) = SourceBytes(18)
        TargetBytes(14) = SourceBytes(21)
        TargetBytes(15) = SourceBytes(24)
        TargetBytes(16) = SourceBytes(27)
        ' Outputs 17-25: sources 2 through 26 in steps of 3.
        TargetBytes(17) = SourceBytes(2)
        TargetBytes(18) = SourceBytes(5)
        TargetBytes(19) = SourceBytes(8)
        TargetBytes(20) = SourceBytes(11)
        TargetBytes(21) = SourceBytes(14)
        TargetBytes(22) = SourceBytes(17)
        TargetBytes(23) = SourceBytes(20)
        TargetBytes(24) = SourceBytes(23)
        TargetBytes(25) = SourceBytes(26)
        ' Outputs 26-27: the two remaining sources, 1 and 4, completing all 28.
        TargetBytes(26) = SourceBytes(1)
        TargetBytes(27) = SourceBytes(4)
        ' Trim is applied only in this shuffle; ShuffleKey2 and ShuffleKey3 return all 28
        ' characters unchanged in length.
        Result = System.Text.Encoding.ASCII.GetString(TargetBytes).Trim
        Return Result
    End Function

    ''' <summary>
    ''' Second fixed 28-position permutation, applied between the two half swaps; each source
    ''' position appears exactly once and nothing is trimmed.
    ''' </summary>
    Private Function ShuffleKey2(ByVal KeyStr As String) As String
        Dim Result As String
        Dim SourceBytes(27) As Byte
        Dim TargetBytes(27) As Byte
        SourceBytes = System.Text.Encoding.ASCII.GetBytes(KeyStr)
        ' Outputs 0-2 take sources 15, 5 and 24.
        TargetBytes(0) = SourceBytes(15)
        TargetBytes(1) = SourceBytes(5)
        TargetBytes(2) = SourceBytes(24)
        ' Outputs 3-27: sources advance by 9 modulo 28, starting from 14. Example: 23 + 9 = 32
        ' wraps to 4, then 13, 22, and 31 wraps to 3.
        TargetBytes(3) = SourceBytes(14)
        TargetBytes(4) = SourceBytes(23)
        TargetBytes(5) = SourceBytes(4)
        TargetBytes(6) = SourceBytes(13)
        TargetBytes(7) = SourceBytes(22)
        TargetBytes(8) = SourceBytes(3)
        TargetBytes(9) = SourceBytes(12)
        TargetBytes(10) = SourceBytes(21)
        TargetBytes(11) = SourceBytes(2)
        TargetBytes(12) = SourceBytes(11)
        TargetBytes(13) = SourceBytes(20)
        TargetBytes(14) = SourceBytes(1)
        TargetBytes(15) = SourceBytes(10)
        TargetBytes(16) = SourceBytes(19)
        TargetBytes(17) = SourceBytes(0)
        TargetBytes(18) = SourceBytes(9)
        TargetBytes(19) = SourceBytes(18)
        TargetBytes(20) = SourceBytes(27)
        TargetBytes(21) = SourceBytes(8)
        TargetBytes(22) = SourceBytes(17)
        TargetBytes(23) = SourceBytes(26)
        TargetBytes(24) = SourceBytes(7)
        TargetBytes(25) = SourceBytes(16)
        TargetBytes(26) = SourceBytes(25)
        TargetBytes(27) = SourceBytes(6)
        Result = System.Text.Encoding.ASCII.GetString(TargetBytes)
        Return Result
    End Function

    ''' <summary>
    ''' Last fixed 28-position permutation of the key chain. Outputs 0-25 take sources advancing by
    ''' 5 modulo 28 from 11 (26 + 5 = 31 wraps to 3); outputs 26 and 27 take the two sources left
    ''' over.
    ''' </summary>
    Private Function ShuffleKey3(ByVal KeyStr As String) As String
        Dim Result As String
        Dim SourceBytes(27) As Byte
        Dim TargetBytes(27) As Byte
        SourceBytes = System.Text.Encoding.ASCII.GetBytes(KeyStr)
        TargetBytes(0) = SourceBytes(11)
        TargetBytes(1) = SourceBytes(16)
        TargetBytes(2) = SourceBytes(21)
        TargetBytes(3) = SourceBytes(26)
        TargetBytes(4) = SourceBytes(3)
        TargetBytes(5) = SourceBytes(8)
        TargetBytes(6) = SourceBytes(13)
        TargetBytes(7) = SourceBytes(18)
        TargetBytes(8) = SourceBytes(23)
        TargetBytes(9) = SourceBytes(0)
        TargetBytes(10) = SourceBytes(5)
        TargetBytes(11) = SourceBytes(10)
        TargetBytes(12) = SourceBytes(15)
        TargetBytes(13) = SourceBytes(20)
        TargetBytes(14) = SourceBytes(25)
        TargetBytes(15) = SourceBytes(2)
        TargetBytes(16) = SourceBytes(7)
        TargetBytes(17) = SourceBytes(12)
        TargetBytes(18) = SourceBytes(17)
        TargetBytes(19) = SourceBytes(22)
        TargetBytes(20) = SourceBytes(27)
        TargetBytes(21) = SourceBytes(4)
        TargetBytes(22) = SourceBytes(9)
        TargetBytes(23) = SourceBytes(14)
        TargetBytes(24) = SourceBytes(19)
        TargetBytes(25) = SourceBytes(24)
        ' The final two outputs break the +5 stride: 24 + 5 would wrap to 1, but output 26 takes 6
        ' and output 27 takes 1.
        TargetBytes(26) = SourceBytes(6)
        TargetBytes(27) = SourceBytes(1)
        Result = System.Text.Encoding.ASCII.GetString(TargetBytes)
        Return Result
    End Function

    ''' <summary>
    ''' Builds a 17-character stamp from Now: year at 4 characters, then month, day, hour, minute
    ''' and second at 2 each, then milliseconds at 3.
    ''' </summary>
    Private Function GetTimeStamp(ByVal Year_Int As Integer, ByVal Month_Int As Integer, ByVal Day_Int As Integer, _
        ByVal Hour_Int As Integer, ByVal Minute_Int As Integer, ByVal Second_Int As Integer, _
        ByVal Millisecond_Int As Integer) As Object

        Dim Day_Str As String, Hour_Str As String, Minute_Str As String
        Dim Month_Str As String, Millisecond_Str As String, Second_Str As String
        Dim TimeStamp As String = String.Empty
        Dim Year_Str As String

        ' The year is the numeric sum of the decoded prefix and the year, converted back to text
        ' and then cut to its last four characters.
        Year_Str = CStr(CDbl(StringDecoder.GetString(313378158)) + Now.Year)
        Month_Str = StringDecoder.GetString(313377947) & Now.Month
        Day_Str = StringDecoder.GetString(313377947) & Now.Day
        Hour_Str = StringDecoder.GetString(313377947) & Now.Hour
        Minute_Str = StringDecoder.GetString(313377947) & Now.Minute
        Second_Str = StringDecoder.GetString(313377947) & Now.Second
        ' Example: 7 ms becomes "0007", which is cut to "007".
        Millisecond_Str = "000" & Now.Millisecond

        Year_Str = Year_Str.Substring(Year_Str.Length - 4, 4)
        Month_Str = Month_Str.Substring(Month_Str.Length - 2, 2)
        Day_Str = Day_Str.Substring(Day_Str.Length - 2, 2)
        Hour_Str = Hour_Str.Substring(Hour_Str.Length - 2, 2)
        Minute_Str = Minute_Str.Substring(Minute_Str.Length - 2, 2)
        Second_Str = Second_Str.Substring(Second_Str.Length - 2, 2)
        Millisecond_Str = Millisecond_Str.Substring(Millisecond_Str.Length - 3, 3)

        ' 4 + 2 × 5 + 3 = 17 characters, with no separators.
        TimeStamp = Year_Str & Month_Str & Day_Str & Hour_Str & Minute_Str & Second_Str & Millisecond_Str
        Return TimeStamp

    End Function

    ''' <summary>
    ''' Formats a Date as 14 characters: year at 4, then month, day, hour, minute and second at 2
    ''' each. It produces the directory creation stamp at offsets 57-70 of the signed info, so both
    ''' writer and readers must format through this same method.
    ''' </summary>
    Private Function GetDateTime_Str(ByVal DateValue As Date) As String

        Dim Day_Str As String, Hour_Str As String, Minute_Str As String
        Dim Month_Str As String, Second_Str As String
        Dim DateTimeStr As String = String.Empty
        ' Year: numeric sum with the decoded prefix, converted back to text and then cut to its
        ' last four characters.
        Dim Year_Str As String = CStr(CDbl(StringDecoder.GetString(313378158)) + DateValue.Year)

        Month_Str = StringDecoder.GetString(313377947) & DateValue.Month
        Day_Str = StringDecoder.GetString(313377947) & DateValue.Day
        Hour_Str = StringDecoder.GetString(313377947) & DateValue.Hour
        Minute_Str = StringDecoder.GetString(313377947) & DateValue.Minute
        Second_Str = StringDecoder.GetString(313377947) & DateValue.Second

        Year_Str = Year_Str.Substring(Year_Str.Length - 4, 4)
        Month_Str = Month_Str.Substring(Month_Str.Length - 2, 2)
        Day_Str = Day_Str.Substring(Day_Str.Length - 2, 2)
        Hour_Str = Hour_Str.Substring(Hour_Str.Length - 2, 2)
        Minute_Str = Minute_Str.Substring(Minute_Str.Length - 2, 2)
        Second_Str = Second_Str.Substring(Second_Str.Length - 2, 2)

        ' 4 + 2 × 5 = 14 characters; seconds are the finest unit, so milliseconds never affect the
        ' comparison.
        DateTimeStr = Year_Str & Month_Str & Day_Str & Hour_Str & Minute_Str & Second_Str
        Return DateTimeStr

    End Function

    ''' <summary>
    ''' Writes the activation file at ApiKey: 8000 filler characters, then StrToWrite_Str, then a
    ''' 32-character tail. The tail is spaces in free mode and the MD5 of the file's first-cluster
    ''' number otherwise. With the 443 characters CreateActivatedDir passes, the file comes to 8475
    ''' characters, the size GetLicense requires. Any error returns False.
    ''' </summary>
    Public Function ActivatedDataWrite_Boolean(ByVal StrToWrite_Str As String) As Boolean

        On Error GoTo ErrorHandle1

        Dim SpaceStr As String

        ' Creates the directory if it is missing; CreateActivatedDir has normally just created it.
        If Directory.Exists(GlobalState.ApiSecret) = False Then
            Directory.CreateDirectory(GlobalState.ApiSecret)
        End If

        ' Deleting first means the filler write always starts a new file.
        If File.Exists(GlobalState.ApiKey) = True Then
            File.Delete(GlobalState.ApiKey)
        End If

        ' ASCII writes one byte per character, so the character offsets GetLicense uses are also
        ' byte offsets in the file.
        Dim FileStreamer_Large_Activated As New StreamWriter(GlobalState.ApiKey, False, System.Text.Encoding.ASCII)
        SpaceStr = Space(8000)
        ' Every space is replaced by a decoded filler piece; the key lands at offset 8000 only if
        ' that piece is one character per space.
        SpaceStr = SpaceStr.Replace(StringDecoder.GetString(313380643), StringDecoder.GetString(313378434))
        FileStreamer_Large_Activated.Write(SpaceStr)
        ' Closed before the append below, so the filler is on disk before GetFileFirstCluster
        ' inspects the file in paid mode.
        FileStreamer_Large_Activated.Close()

        If GlobalState.IsEnabled Then
            Dim FileStreamer_Activated As New StreamWriter(GlobalState.ApiKey, True, System.Text.Encoding.ASCII)
            ' Free mode appends the info and 32 spaces, keeping the total at 8475.
            FileStreamer_Activated.Write(String.Concat(StrToWrite_Str, Space(32)))
            FileStreamer_Activated.Close()
        Else
            Dim Cls As New DoDoSoftWareCS.CSFunction
            Dim FileStreamer_Activated2 As StreamWriter
            ' The cluster number is taken from the file just written, the same file GetLicense
            ' will query later.
            Dim FirstCluster As Int64 = Cls.GetFileFirstCluster(GlobalState.ApiKey)
            ' On a helper error the partial file is deleted, so no 8000-character file is left
            ' behind.
            If FirstCluster = -1 Then
                'GetFileFirstCluster has error
                File.Delete(GlobalState.ApiKey)
                Return False
            End If
            FileStreamer_Activated2 = New StreamWriter(GlobalState.ApiKey, True, System.Text.Encoding.ASCII)
            ' Tail: GetMD5 of the cluster number's decimal text, always 32 characters when hashing
            ' succeeds.
            FileStreamer_Activated2.Write(String.Concat(StrToWrite_Str, GetMD5(CStr(FirstCluster))))
            FileStreamer_Activated2.Close()
        End If

        Return True

ErrorHandle1:
        Return False

    End Function

    Private Sub ButtonBuyNow_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles ButtonBuyNow.Click

        ' Purchase handling belongs to FormMain; this form only forwards the click.
        My.Forms.FormMain.buynow()

    End Sub

    ''' <summary>
    ''' Parses the server reply and ends the pending state in one of the three UI modes. The trimmed
    ''' page text must contain BaseUrl; its first BaseUrl.Length + 1 characters are then compared
    ''' with four known prefixes. Only the CommentsUrl prefix leads to activation, and only when the
    ''' reply is 896 or 706 characters long and CreateActivatedDir succeeds. Any error lands in
    ''' blocked mode.
    ''' </summary>
    Private Sub WebBrowserActivate_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserActivate.DocumentCompleted

        On Error GoTo ErrorHandle

        Dim ResultString As String = WebBrowserActivate.DocumentText.Trim
        Dim IndexOF As Int32 = -1
        ' IndexOf finds BaseUrl anywhere in the text; the prefix comparison below is what fixes
        ' its position at the start.
        IndexOF = ResultString.IndexOf(ConfigStrings.BaseUrl)
        ' No BaseUrl at all: show the error label and allow a retry.
        If IndexOF < 0 Then
            LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
            LabelServerMsg.Visible = True
            WebBrowserActivate.Visible = False
            SetUIRawDataMode()
            Exit Sub
        End If

        ' Takes one character more than BaseUrl. A reply exactly as long as BaseUrl makes
        ' Substring raise, which the handler turns into blocked mode.
        Dim CheckString As String = ResultString.Substring(0, ConfigStrings.BaseUrl.Length + 1)
        ' Select Case compares whole strings, so a ConfigStrings prefix can match only if it is
        ' exactly BaseUrl.Length + 1 characters long.
        Select Case CheckString
            ' Show the returned page itself and allow another try.
            Case ConfigStrings.FullUrl
                LabelServerMsg.Visible = False
                WebBrowserActivate.Visible = True
                SetUIRawDataMode()
                Exit Sub
            Case ConfigStrings.CommentsUrl
                ' The reply length fixes the layout: 10 header characters, 686 scrambled key-XML
                ' characters, then either a 200-character key (896 total) or a 10-character expiry
                ' (706 total).
                Dim Len_Long As Integer = ResultString.Length
                Select Case Len_Long
                    Case 896
                        ' 10 + 686 + 200 = 896.
                        ConfigStrings.Heading = ResultString.Substring(10, 686)
                        ' The reply's key replaces whatever is in the box and must pass VerifyKey,
                        ' like a typed key.
                        TextBoxLicenseKey.Text = ResultString.Substring(696, 200)
                        If VerifyKey(TextBoxLicenseKey.Text.Trim) = False Then
                            LabelServerMsg.Text = StringDecoder.GetString(313378490)
                            LabelServerMsg.Visible = True
                            WebBrowserActivate.Visible = False
                            SetUIRawDataMode()
                            Exit Sub
                        End If
                    ' 10 + 686 + 10 = 706: the expiry text comes from the server, and the key
                    ' already in the box is kept.
                    Case 706
                        ConfigStrings.Heading = ResultString.Substring(10, 686)
                        ' Overwrites any expiry text computed in ButtonActivate_Click, so the
                        ' signed info carries the server's date; its 10-character width must hold.
                        ExpiredDate_DateFormt_String = ResultString.Substring(696, 10)
                    ' Any other length: report it and allow retry without touching files.
                    Case Else
                        LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97) & StringDecoder.GetString(313378467) & _
                            CodeTable.Labels(CodeTable.Code100)
                        LabelServerMsg.Visible = True
                        WebBrowserActivate.Visible = False
                        SetUIRawDataMode()
                        Exit Sub
                End Select
                ' Unscrambles the 686 characters: a column permutation of stride 19, a half swap
                ' at 343, stride 17, another half swap, then stride 13. The order must stay
                ' exactly this.
                ConfigStrings.Heading = SHIFTAABB(ConfigStrings.Heading, 686)
                ConfigStrings.Heading = SwapHalves(ConfigStrings.Heading, 343)
                ConfigStrings.Heading = SHIFTAA(ConfigStrings.Heading, 686)
                ConfigStrings.Heading = SwapHalves(ConfigStrings.Heading, 343)
                ConfigStrings.Heading = SHIFTAAAAA(ConfigStrings.Heading, 686)
                ' Prepends Identifier's first 229 characters, giving 915 characters of key XML for
                ' GetMD5Two to load.
                ConfigStrings.Heading = String.Concat(ConfigStrings.Identifier.Substring(0, 229), ConfigStrings.Heading)
                ' ServerAddress is set to the key before SetUIActivatedMode, which reads its first
                ' 18 characters.
                If CreateActivatedDir() Then
                    GlobalState.ServerAddress = TextBoxLicenseKey.Text.Trim
                    LabelServerMsg.Visible = False
                    WebBrowserActivate.Visible = False
                    SetUIActivatedMode()
                    Exit Sub
                End If
                ' Signing or writing failed: show an error and allow retry.
                LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code100)
                LabelServerMsg.Visible = True
                WebBrowserActivate.Visible = False
                SetUIRawDataMode()
                Exit Sub
            ' ImageUrl reply: show the page and allow retry.
            Case ConfigStrings.ImageUrl
                LabelServerMsg.Visible = False
                WebBrowserActivate.Visible = True
                SetUIRawDataMode()
                Exit Sub
            ' ArchiveUrl reply: show the page but put the form into blocked mode.
            Case ConfigStrings.ArchiveUrl
                LabelServerMsg.Visible = False
                WebBrowserActivate.Visible = True
                SetUIBlockedMode()
                Exit Sub
            ' Unknown prefix: error label and blocked mode.
            Case Else
                LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
                LabelServerMsg.Visible = True
                WebBrowserActivate.Visible = False
                SetUIBlockedMode()
                Exit Sub
        End Select

        Exit Sub
ErrorHandle:

        ' Any runtime error during parsing, signing or writing ends in blocked mode, which also
        ' releases CloseLocked.
        SetUIBlockedMode()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Shows the elapsed time since BrowsingStartTime, counted in the interval named by a
        ' decoded string and followed by that same string; this replaces the 00:00:00 text set by
        ' WaitingMode.
        Me.LabelTime.Text = DateDiff(StringDecoder.GetString(313378523), BrowsingStartTime, Now) & StringDecoder.GetString(313378523)
    End Sub

    ''' <summary>
    ''' First unscrambling step for the 686-character block. Inputs are read in order and written
    ''' down columns of stride 19: positions sharing a remainder modulo 19 are filled one after
    ''' another. Columns are taken in the order 11, 9, 7, 5, 3, 1, 18, ... 13, each 2 less modulo
    ''' 19. Since 686 = 19 × 36 + 2, columns 0 and 1 get 37 characters and the rest 36. Every output
    ''' position is written once; MyLen must be 686 because the indexes are fixed.
    ''' </summary>
    Private Function SHIFTAABB(ByVal StrAABB As String, ByVal MyLen As Int32) As String

        Dim ByteArrayByte(MyLen - 1) As Byte
        Dim StrArrayByte(MyLen - 1) As Byte

        ' GetBytes replaces the array just allocated; the input must have at least 686 characters,
        ' or indexing raises.
        StrArrayByte = System.Text.Encoding.ASCII.GetBytes(StrAABB)
        ' Inputs 0-35 fill column 11: positions 11, 30, ... 676.
        ByteArrayByte(11) = StrArrayByte(0)
        ByteArrayByte(30) = StrArrayByte(1)
        ByteArrayByte(49) = StrArrayByte(2)
        ByteArrayByte(68) = StrArrayByte(3)
        ByteArrayByte(87) = StrArrayByte(4)
        ByteArrayByte(106) = StrArrayByte(5)
        ByteArrayByte(125) = StrArrayByte(6)
        ByteArrayByte(144) = StrArrayByte(7)
        ByteArrayByte(163) = StrArrayByte(8)
        ByteArrayByte(182) = StrArrayByte(9)
        ByteArrayByte(201) = StrArrayByte(10)
        ByteArrayByte(220) = StrArrayByte(11)
        ByteArrayByte(239) = StrArrayByte(12)
        ByteArrayByte(258) = StrArrayByte(13)
        ByteArrayByte(277) = StrArrayByte(14)
        ByteArrayByte(296) = StrArrayByte(15)
        ByteArrayByte(315) = StrArrayByte(16)
        ByteArrayByte(334) = StrArrayByte(17)
        ByteArrayByte(353) = StrArrayByte(18)
        ByteArrayByte(372) = StrArrayByte(19)
        ByteArrayByte(391) = StrArrayByte(20)
        ByteArrayByte(410) = StrArrayByte(21)
        ByteArrayByte(429) = StrArrayByte(22)
        ByteArrayByte(448) = StrArrayByte(23)
        ByteArrayByte(467) = StrArrayByte(24)
        ByteArrayByte(486) = StrArrayByte(25)
        ByteArrayByte(505) = StrArrayByte(26)
        ByteArrayByte(524) = StrArrayByte(27)
        ByteArrayByte(543) = StrArrayByte(28)
        ByteArrayByte(562) = StrArrayByte(29)
        ByteArrayByte(581) = StrArrayByte(30)
        ByteArrayByte(600) = StrArrayByte(31)
        ByteArrayByte(619) = StrArrayByte(32)
        ByteArrayByte(638) = StrArrayByte(33)
        ByteArrayByte(657) = StrArrayByte(34)
        ByteArrayByte(676) = StrArrayByte(35)
        ' Inputs 36-71: column 9, positions 9 to 674.
        ByteArrayByte(9) = StrArrayByte(36)
        ByteArrayByte(28) = StrArrayByte(37)
        ByteArrayByte(47) = StrArrayByte(38)
        ByteArrayByte(66) = StrArrayByte(39)
        ByteArrayByte(85) = StrArrayByte(40)
        ByteArrayByte(104) = StrArrayByte(41)
        ByteArrayByte(123) = StrArrayByte(42)
        ByteArrayByte(142) = StrArrayByte(43)
        ByteArrayByte(161) = StrArrayByte(44)
        ByteArrayByte(180) = StrArrayByte(45)
        ByteArrayByte(199) = StrArrayByte(46)
        ByteArrayByte(218) = StrArrayByte(47)
        ByteArrayByte(237) = StrArrayByte(48)
        ByteArrayByte(256) = StrArrayByte(49)
        ByteArrayByte(275) = StrArrayByte(50)
        ByteArrayByte(294) = StrArrayByte(51)
        ByteArrayByte(313) = StrArrayByte(52)
        ByteArrayByte(332) = StrArrayByte(53)
        ByteArrayByte(351) = StrArrayByte(54)
        ByteArrayByte(370) = StrArrayByte(55)
        ByteArrayByte(389) = StrArrayByte(56)
        ByteArrayByte(408) = StrArrayByte(57)
        ByteArrayByte(427) = StrArrayByte(58)
        ByteArrayByte(446) = StrArrayByte(59)
        ByteArrayByte(465) = StrArrayByte(60)
        ByteArrayByte(484) = StrArrayByte(61)
        ByteArrayByte(503) = StrArrayByte(62)
        ByteArrayByte(522) = StrArrayByte(63)
        ByteArrayByte(541) = StrArrayByte(64)
        ByteArrayByte(560) = StrArrayByte(65)
        ByteArrayByte(579) = StrArrayByte(66)
        ByteArrayByte(598) = StrArrayByte(67)
        ByteArrayByte(617) = StrArrayByte(68)
        ByteArrayByte(636) = StrArrayByte(69)
        ByteArrayByte(655) = StrArrayByte(70)
        ByteArrayByte(674) = StrArrayByte(71)
        ' Inputs 72-107: column 7, positions 7 to 672.
        ByteArrayByte(7) = StrArrayByte(72)
        ByteArrayByte(26) = StrArrayByte(73)
        ByteArrayByte(45) = StrArrayByte(74)
        ByteArrayByte(64) = StrArrayByte(75)
        ByteArrayByte(83) = StrArrayByte(76)
        ByteArrayByte(102) = StrArrayByte(77)
        ByteArrayByte(121) = StrArrayByte(78)
        ByteArrayByte(140) = StrArrayByte(79)
        ByteArrayByte(159) = StrArrayByte(80)
        ByteArrayByte(178) = StrArrayByte(81)
        ByteArrayByte(197) = StrArrayByte(82)
        ByteArrayByte(216) = StrArrayByte(83)
        ByteArrayByte(235) = StrArrayByte(84)
        ByteArrayByte(254) = StrArrayByte(85)
        ByteArrayByte(273) = StrArrayByte(86)
        ByteArrayByte(292) = StrArrayByte(87)
        ByteArrayByte(311) = StrArrayByte(88)
        ByteArrayByte(330) = StrArrayByte(89)
        ByteArrayByte(349) = StrArrayByte(90)
        ByteArrayByte(368) = StrArrayByte(91)
        ByteArrayByte(387) = StrArrayByte(92)
        ByteArrayByte(406) = StrArrayByte(93)
        ByteArrayByte(425) = StrArrayByte(94)
        ByteArrayByte(444) = StrArrayByte(95)
        ByteArrayByte(463) = StrArrayByte(96)
        ByteArrayByte(482) = StrArrayByte(97)
        ByteArrayByte(501) = StrArrayByte(98)
        ByteArrayByte(520) = StrArrayByte(99)
        ByteArrayByte(539) = StrArrayByte(100)
        ByteArrayByte(558) = StrArrayByte(101)
        ByteArrayByte(577) = StrArrayByte(102)
        ByteArrayByte(596) = StrArrayByte(103)
        ByteArrayByte(615) = StrArrayByte(104)
        ByteArrayByte(634) = StrArrayByte(105)
        ByteArrayByte(653) = StrArrayByte(106)
        ByteArrayByte(672) = StrArrayByte(107)
        ' Inputs 108-143: column 5, positions 5 to 670.
        ByteArrayByte(5) = StrArrayByte(108)
        ByteArrayByte(24) = StrArrayByte(109)
        ByteArrayByte(43) = StrArrayByte(110)
        ByteArrayByte(62) = StrArrayByte(111)
        ByteArrayByte(81) = StrArrayByte(112)
        ByteArrayByte(100) = StrArrayByte(113)
        ByteArrayByte(119) = StrArrayByte(114)
        ByteArrayByte(138) = StrArrayByte(115)
        ByteArrayByte(157) = StrArrayByte(116)
        ByteArrayByte(176) = StrArrayByte(117)
        ByteArrayByte(195) = StrArrayByte(118)
        ByteArrayByte(214) = StrArrayByte(119)
        ByteArrayByte(233) = StrArrayByte(120)
        ByteArrayByte(252) = StrArrayByte(121)
        ByteArrayByte(271) = StrArrayByte(122)
        ByteArrayByte(290) = StrArrayByte(123)
        ByteArrayByte(309) = StrArrayByte(124)
        ByteArrayByte(328) = StrArrayByte(125)
        ByteArrayByte(347) = StrArrayByte(126)
        ByteArrayByte(366) = StrArrayByte(127)
        ByteArrayByte(385) = StrArrayByte(128)
        ByteArrayByte(404) = StrArrayByte(129)
        ByteArrayByte(423) = StrArrayByte(130)
        ByteArrayByte(442) = StrArrayByte(131)
        ByteArrayByte(461) = StrArrayByte(132)
        ByteArrayByte(480) = StrArrayByte(133)
        ByteArrayByte(499) = StrArrayByte(134)
        ByteArrayByte(518) = StrArrayByte(135)
        ByteArrayByte(537) = StrArrayByte(136)
        ByteArrayByte(556) = StrArrayByte(137)
        ByteArrayByte(575) = StrArrayByte(138)
        ByteArrayByte(594) = StrArrayByte(139)
        ByteArrayByte(613) = StrArrayByte(140)
        ByteArrayByte(632) = StrArrayByte(141)
        ByteArrayByte(651) = StrArrayByte(142)
        ByteArrayByte(670) = StrArrayByte(143)
        ' Inputs 144-179: column 3, positions 3 to 668.
        ByteArrayByte(3) = StrArrayByte(144)
        ByteArrayByte(22) = StrArrayByte(145)
        ByteArrayByte(41) = StrArrayByte(146)
        ByteArrayByte(60) = StrArrayByte(147)
        ByteArrayByte(79) = StrArrayByte(148)
        ByteArrayByte(98) = StrArrayByte(149)
        ByteArrayByte(117) = StrArrayByte(150)
        ByteArrayByte(136) = StrArrayByte(151)
        ByteArrayByte(155) = StrArrayByte(152)
        ByteArrayByte(174) = StrArrayByte(153)
        ByteArrayByte(193) = StrArrayByte(154)
        ByteArrayByte(212) = StrArrayByte(155)
        ByteArrayByte(231) = StrArrayByte(156)
        ByteArrayByte(250) = StrArrayByte(157)
        ByteArrayByte(269) = StrArrayByte(158)
        ByteArrayByte(288) = StrArrayByte(159)
        ByteArrayByte(307) = StrArrayByte(160)
        ByteArrayByte(326) = StrArrayByte(161)
        ByteArrayByte(345) = StrArrayByte(162)
        ByteArrayByte(364) = StrArrayByte(163)
        ByteArrayByte(383) = StrArrayByte(164)
        ByteArrayByte(402) = StrArrayByte(165)
        ByteArrayByte(421) = StrArrayByte(166)
        ByteArrayByte(440) = StrArrayByte(167)
        ByteArrayByte(459) = StrArrayByte(168)
        ByteArrayByte(478) = StrArrayByte(169)
        ByteArrayByte(497) = StrArrayByte(170)
        ByteArrayByte(516) = StrArrayByte(171)
        ByteArrayByte(535) = StrArrayByte(172)
        ByteArrayByte(554) = StrArrayByte(173)
        ByteArrayByte(573) = StrArrayByte(174)
        ByteArrayByte(592) = StrArrayByte(175)
        ByteArrayByte(611) = StrArrayByte(176)
        ByteArrayByte(630) = StrArrayByte(177)
        ByteArrayByte(649) = StrArrayByte(178)
        ByteArrayByte(668) = StrArrayByte(179)
        ' Inputs 180-216: column 1, one of the two 37-character columns, positions 1 to 685.
        ByteArrayByte(1) = StrArrayByte(180)
        ByteArrayByte(20) = StrArrayByte(181)
        ByteArrayByte(39) = StrArrayByte(182)
        ByteArrayByte(58) = StrArrayByte(183)
        ByteArrayByte(77) = StrArrayByte(184)
        ByteArrayByte(96) = StrArrayByte(185)
        ByteArrayByte(115) = StrArrayByte(186)
        ByteArrayByte(134) = StrArrayByte(187)
        ByteArrayByte(153) = StrArrayByte(188)
        ByteArrayByte(172) = StrArrayByte(189)
        ByteArrayByte(191) = StrArrayByte(190)
        ByteArrayByte(210) = StrArrayByte(191)
        ByteArrayByte(229) = StrArrayByte(192)
        ByteArrayByte(248) = StrArrayByte(193)
        ByteArrayByte(267) = StrArrayByte(194)
        ByteArrayByte(286) = StrArrayByte(195)
        ByteArrayByte(305) = StrArrayByte(196)
        ByteArrayByte(324) = StrArrayByte(197)
        ByteArrayByte(343) = StrArrayByte(198)
        ByteArrayByte(362) = StrArrayByte(199)
        ByteArrayByte(381) = StrArrayByte(200)
        ByteArrayByte(400) = StrArrayByte(201)
        ByteArrayByte(419) = StrArrayByte(202)
        ByteArrayByte(438) = StrArrayByte(203)
        ByteArrayByte(457) = StrArrayByte(204)
        ByteArrayByte(476) = StrArrayByte(205)
        ByteArrayByte(495) = StrArrayByte(206)
        ByteArrayByte(514) = StrArrayByte(207)
        ByteArrayByte(533) = StrArrayByte(208)
        ByteArrayByte(552) = StrArrayByte(209)
        ByteArrayByte(571) = StrArrayByte(210)
        ByteArrayByte(590) = StrArrayByte(211)
        ByteArrayByte(609) = StrArrayByte(212)
        ByteArrayByte(628) = StrArrayByte(213)
        ByteArrayByte(647) = StrArrayByte(214)
        ByteArrayByte(666) = StrArrayByte(215)
        ByteArrayByte(685) = StrArrayByte(216)
        ' Inputs 217-252: column 18 (1 − 2 wraps to 18), positions 18 to 683.
        ByteArrayByte(18) = StrArrayByte(217)
        ByteArrayByte(37) = StrArrayByte(218)
        ByteArrayByte(56) = StrArrayByte(219)
        ByteArrayByte(75) = StrArrayByte(220)
        ByteArrayByte(94) = StrArrayByte(221)
        ByteArrayByte(113) = StrArrayByte(222)
        ByteArrayByte(132) = StrArrayByte(223)
        ByteArrayByte(151) = StrArrayByte(224)
        ByteArrayByte(170) = StrArrayByte(225)
        ByteArrayByte(189) = StrArrayByte(226)
        ByteArrayByte(208) = StrArrayByte(227)
        ByteArrayByte(227) = StrArrayByte(228)
        ByteArrayByte(246) = StrArrayByte(229)
        ByteArrayByte(265) = StrArrayByte(230)
        ByteArrayByte(284) = StrArrayByte(231)
        ByteArrayByte(303) = StrArrayByte(232)
        ByteArrayByte(322) = StrArrayByte(233)
        ByteArrayByte(341) = StrArrayByte(234)
        ByteArrayByte(360) = StrArrayByte(235)
        ByteArrayByte(379) = StrArrayByte(236)
        ByteArrayByte(398) = StrArrayByte(237)
        ByteArrayByte(417) = StrArrayByte(238)
        ByteArrayByte(436) = StrArrayByte(239)
        ByteArrayByte(455) = StrArrayByte(240)
        ByteArrayByte(474) = StrArrayByte(241)
        ByteArrayByte(493) = StrArrayByte(242)
        ByteArrayByte(512) = StrArrayByte(243)
        ByteArrayByte(531) = StrArrayByte(244)
        ByteArrayByte(550) = StrArrayByte(245)
        ByteArrayByte(569) = StrArrayByte(246)
        ByteArrayByte(588) = StrArrayByte(247)
        ByteArrayByte(607) = StrArrayByte(248)
        ByteArrayByte(626) = StrArrayByte(249)
        ByteArrayByte(645) = StrArrayByte(250)
        ByteArrayByte(664) = StrArrayByte(251)
        ByteArrayByte(683) = StrArrayByte(252)
        ' Inputs 253-288: column 16, positions 16 to 681.
        ByteArrayByte(16) = StrArrayByte(253)
        ByteArrayByte(35) = StrArrayByte(254)
        ByteArrayByte(54) = StrArrayByte(255)
        ByteArrayByte(73) = StrArrayByte(256)
        ByteArrayByte(92) = StrArrayByte(257)
        ByteArrayByte(111) = StrArrayByte(258)
        ByteArrayByte(130) = StrArrayByte(259)
        ByteArrayByte(149) = StrArrayByte(260)
        ByteArrayByte(168) = StrArrayByte(261)
        ByteArrayByte(187) = StrArrayByte(262)
        ByteArrayByte(206) = StrArrayByte(263)
        ByteArrayByte(225) = StrArrayByte(264)
        ByteArrayByte(244) = StrArrayByte(265)
        ByteArrayByte(263) = StrArrayByte(266)
        ByteArrayByte(282) = StrArrayByte(267)
        ByteArrayByte(301) = StrArrayByte(268)
        ByteArrayByte(320) = StrArrayByte(269)
        ByteArrayByte(339) = StrArrayByte(270)
        ByteArrayByte(358) = StrArrayByte(271)
        ByteArrayByte(377) = StrArrayByte(272)
        ByteArrayByte(396) = StrArrayByte(273)
        ByteArrayByte(415) = StrArrayByte(274)
        ByteArrayByte(434) = StrArrayByte(275)
        ByteArrayByte(453) = StrArrayByte(276)
        ByteArrayByte(472) = StrArrayByte(277)
        ByteArrayByte(491) = StrArrayByte(278)
        ByteArrayByte(510) = StrArrayByte(279)
        ByteArrayByte(529) = StrArrayByte(280)
        ByteArrayByte(548) = StrArrayByte(281)
        ByteArrayByte(567) = StrArrayByte(282)
        ByteArrayByte(586) = StrArrayByte(283)
        ByteArrayByte(605) = StrArrayByte(284)
        ByteArrayByte(624) = StrArrayByte(285)
        ByteArrayByte(643) = StrArrayByte(286)
        ByteArrayByte(662) = StrArrayByte(287)
        ByteArrayByte(681) = StrArrayByte(288)
        ' Inputs 289-324: column 14, positions 14 to 679.
        ByteArrayByte(14) = StrArrayByte(289)
        ByteArrayByte(33) = StrArrayByte(290)
        ByteArrayByte(52) = StrArrayByte(291)
        ByteArrayByte(71) = StrArrayByte(292)
        ByteArrayByte(90) = StrArrayByte(293)
        ByteArrayByte(109) = StrArrayByte(294)
        ByteArrayByte(128) = StrArrayByte(295)
        ByteArrayByte(147) = StrArrayByte(296)
        ByteArrayByte(166) = StrArrayByte(297)
        ByteArrayByte(185) = StrArrayByte(298)
        ByteArrayByte(204) = StrArrayByte(299)
        ByteArrayByte(223) = StrArrayByte(300)
        ByteArrayByte(242) = StrArrayByte(301)
        ByteArrayByte(261) = StrArrayByte(302)
        ByteArrayByte(280) = StrArrayByte(303)
        ByteArrayByte(299) = StrArrayByte(304)
        ByteArrayByte(318) = StrArrayByte(305)
        ByteArrayByte(337) = StrArrayByte(306)
        ByteArrayByte(356) = StrArrayByte(307)
        ByteArrayByte(375) = StrArrayByte(308)
        ByteArrayByte(394) = StrArrayByte(309)
        ByteArrayByte(413) = StrArrayByte(310)
        ByteArrayByte(432) = StrArrayByte(311)
        ByteArrayByte(451) = StrArrayByte(312)
        ByteArrayByte(470) = StrArrayByte(313)
        ByteArrayByte(489) = StrArrayByte(314)
        ByteArrayByte(508) = StrArrayByte(315)
        ByteArrayByte(527) = StrArrayByte(316)
        ByteArrayByte(546) = StrArrayByte(317)
        ByteArrayByte(565) = StrArrayByte(318)
        ByteArrayByte(584) = StrArrayByte(319)
        ByteArrayByte(603) = StrArrayByte(320)
        ByteArrayByte(622) = StrArrayByte(321)
        ByteArrayByte(641) = StrArrayByte(322)
        ByteArrayByte(660) = StrArrayByte(323)
        ByteArrayByte(679) = StrArrayByte(324)
        ' Inputs 325-360: column 12, positions 12 to 677.
        ByteArrayByte(12) = StrArrayByte(325)
        ByteArrayByte(31) = StrArrayByte(326)
        ByteArrayByte(50) = StrArrayByte(327)
        ByteArrayByte(69) = StrArrayByte(328)
        ByteArrayByte(88) = StrArrayByte(329)
        ByteArrayByte(107) = StrArrayByte(330)
        ByteArrayByte(126) = StrArrayByte(331)
        ByteArrayByte(145) = StrArrayByte(332)
        ByteArrayByte(164) = StrArrayByte(333)
        ByteArrayByte(183) = StrArrayByte(334)
        ByteArrayByte(202) = StrArrayByte(335)
        ByteArrayByte(221) = StrArrayByte(336)
        ByteArrayByte(240) = StrArrayByte(337)
        ByteArrayByte(259) = StrArrayByte(338)
        ByteArrayByte(278) = StrArrayByte(339)
        ByteArrayByte(297) = StrArrayByte(340)
        ByteArrayByte(316) = StrArrayByte(341)
        ByteArrayByte(335) = StrArrayByte(342)
        ByteArrayByte(354) = StrArrayByte(343)
        ByteArrayByte(373) = StrArrayByte(344)
        ByteArrayByte(392) = StrArrayByte(345)
        ByteArrayByte(411) = StrArrayByte(346)
        ByteArrayByte(430) = StrArrayByte(347)
        ByteArrayByte(449) = StrArrayByte(348)
        ByteArrayByte(468) = StrArrayByte(349)
        ByteArrayByte(487) = StrArrayByte(350)
        ByteArrayByte(506) = StrArrayByte(351)
        ByteArrayByte(525) = StrArrayByte(352)
        ByteArrayByte(544) = StrArrayByte(353)
        ByteArrayByte(563) = StrArrayByte(354)
        ByteArrayByte(582) = StrArrayByte(355)
        ByteArrayByte(601) = StrArrayByte(356)
        ByteArrayByte(620) = StrArrayByte(357)
        ByteArrayByte(639) = StrArrayByte(358)
        ByteArrayByte(658) = StrArrayByte(359)
        ByteArrayByte(677) = StrArrayByte(360)
        ' Inputs 361-396: column 10, positions 10 to 675.
        ByteArrayByte(10) = StrArrayByte(361)
        ByteArrayByte(29) = StrArrayByte(362)
        ByteArrayByte(48) = StrArrayByte(363)
        ByteArrayByte(67) = StrArrayByte(364)
        ByteArrayByte(86) = StrArrayByte(365)
        ByteArrayByte(105) = StrArrayByte(366)
        ByteArrayByte(124) = StrArrayByte(367)
        ByteArrayByte(143) = StrArrayByte(368)
        ByteArrayByte(162) = StrArrayByte(369)
        ByteArrayByte(181) = StrArrayByte(370)
        ByteArrayByte(200) = StrArrayByte(371)
        ByteArrayByte(219) = StrArrayByte(372)
        ByteArrayByte(238) = StrArrayByte(373)
        ByteArrayByte(257) = StrArrayByte(374)
        ByteArrayByte(276) = StrArrayByte(375)
        ByteArrayByte(295) = StrArrayByte(376)
        ByteArrayByte(314) = StrArrayByte(377)
        ByteArrayByte(333) = StrArrayByte(378)
        ByteArrayByte(352) = StrArrayByte(379)
        ByteArrayByte(371) = StrArrayByte(380)
        ByteArrayByte(390) = StrArrayByte(381)
        ByteArrayByte(409) = StrArrayByte(382)
        ByteArrayByte(428) = StrArrayByte(383)
        ByteArrayByte(447) = StrArrayByte(384)
        ByteArrayByte(466) = StrArrayByte(385)
        ByteArrayByte(485) = StrArrayByte(386)
        ByteArrayByte(504) = StrArrayByte(387)
        ByteArrayByte(523) = StrArrayByte(388)
        ByteArrayByte(542) = StrArrayByte(389)
        ByteArrayByte(561) = StrArrayByte(390)
        ByteArrayByte(580) = StrArrayByte(391)
        ByteArrayByte(599) = StrArrayByte(392)
        ByteArrayByte(618) = StrArrayByte(393)
        ByteArrayByte(637) = StrArrayByte(394)
        ByteArrayByte(656) = StrArrayByte(395)
        ByteArrayByte(675) = StrArrayByte(396)
        ' Inputs 397-432: column 8, positions 8 to 673.
        ByteArrayByte(8) = StrArrayByte(397)
        ByteArrayByte(27) = StrArrayByte(398)
        ByteArrayByte(46) = StrArrayByte(399)
        ByteArrayByte(65) = StrArrayByte(400)
        ByteArrayByte(84) = StrArrayByte(401)
        ByteArrayByte(103) = StrArrayByte(402)
        ByteArrayByte(122) = StrArrayByte(403)
        ByteArrayByte(141) = StrArrayByte(404)
        ByteArrayByte(160) = StrArrayByte(405)
        ByteArrayByte(179) = StrArrayByte(406)
        ByteArrayByte(198) = StrArrayByte(407)
        ByteArrayByte(217) = StrArrayByte(408)
        ByteArrayByte(236) = StrArrayByte(409)
        ByteArrayByte(255) = StrArrayByte(410)
        ByteArrayByte(274) = StrArrayByte(411)
        ByteArrayByte(293) = StrArrayByte(412)
        ByteArrayByte(312) = StrArrayByte(413)
        ByteArrayByte(331) = StrArrayByte(414)
        ByteArrayByte(350) = StrArrayByte(415)
        ByteArrayByte(369) = StrArrayByte(416)
        ByteArrayByte(388) = StrArrayByte(417)
        ByteArrayByte(407) = StrArrayByte(418)
        ByteArrayByte(426) = StrArrayByte(419)
        ByteArrayByte(445) = StrArrayByte(420)
        ByteArrayByte(464) = StrArrayByte(421)
        ByteArrayByte(483) = StrArrayByte(422)
        ByteArrayByte(502) = StrArrayByte(423)
        ByteArrayByte(521) = StrArrayByte(424)
        ByteArrayByte(540) = StrArrayByte(425)
        ByteArrayByte(559) = StrArrayByte(426)
        ByteArrayByte(578) = StrArrayByte(427)
        ByteArrayByte(597) = StrArrayByte(428)
        ByteArrayByte(616) = StrArrayByte(429)
        ByteArrayByte(635) = StrArrayByte(430)
        ByteArrayByte(654) = StrArrayByte(431)
        ByteArrayByte(673) = StrArrayByte(432)
        ' Inputs 433-468: column 6, positions 6 to 671.
        ByteArrayByte(6) = StrArrayByte(433)
        ByteArrayByte(25) = StrArrayByte(434)
        ByteArrayByte(44) = StrArrayByte(435)
        ByteArrayByte(63) = StrArrayByte(436)
        ByteArrayByte(82) = StrArrayByte(437)
        ByteArrayByte(101) = StrArrayByte(438)
        ByteArrayByte(120) = StrArrayByte(439)
        ByteArrayByte(139) = StrArrayByte(440)
        ByteArrayByte(158) = StrArrayByte(441)
        ByteArrayByte(177) = StrArrayByte(442)
        ByteArrayByte(196) = StrArrayByte(443)
        ByteArrayByte(215) = StrArrayByte(444)
        ByteArrayByte(234) = StrArrayByte(445)
        ByteArrayByte(253) = StrArrayByte(446)
        ByteArrayByte(272) = StrArrayByte(447)
        ByteArrayByte(291) = StrArrayByte(448)
        ByteArrayByte(310) = StrArrayByte(449)
        ByteArrayByte(329) = StrArrayByte(450)
        ByteArrayByte(348) = StrArrayByte(451)
        ByteArrayByte(367) = StrArrayByte(452)
        ByteArrayByte(386) = StrArrayByte(453)
        ByteArrayByte(405) = StrArrayByte(454)
        ByteArrayByte(424) = StrArrayByte(455)
        ByteArrayByte(443) = StrArrayByte(456)
        ByteArrayByte(462) = StrArrayByte(457)
        ByteArrayByte(481) = StrArrayByte(458)
        ByteArrayByte(500) = StrArrayByte(459)
        ByteArrayByte(519) = StrArrayByte(460)
        ByteArrayByte(538) = StrArrayByte(461)
        ByteArrayByte(557) = StrArrayByte(462)
        ByteArrayByte(576) = StrArrayByte(463)
        ByteArrayByte(595) = StrArrayByte(464)
        ByteArrayByte(614) = StrArrayByte(465)
        ByteArrayByte(633) = StrArrayByte(466)
        ByteArrayByte(652) = StrArrayByte(467)
        ByteArrayByte(671) = StrArrayByte(468)
        ' Inputs 469-504: column 4, positions 4 to 669.
        ByteArrayByte(4) = StrArrayByte(469)
        ByteArrayByte(23) = StrArrayByte(470)
        ByteArrayByte(42) = StrArrayByte(471)
        ByteArrayByte(61) = StrArrayByte(472)
        ByteArrayByte(80) = StrArrayByte(473)
        ByteArrayByte(99) = StrArrayByte(474)
        ByteArrayByte(118) = StrArrayByte(475)
        ByteArrayByte(137) = StrArrayByte(476)
        ByteArrayByte(156) = StrArrayByte(477)
        ByteArrayByte(175) = StrArrayByte(478)
        ByteArrayByte(194) = StrArrayByte(479)
        ByteArrayByte(213) = StrArrayByte(480)
        ByteArrayByte(232) = StrArrayByte(481)
        ByteArrayByte(251) = StrArrayByte(482)
        ByteArrayByte(270) = StrArrayByte(483)
        ByteArrayByte(289) = StrArrayByte(484)
        ByteArrayByte(308) = StrArrayByte(485)
        ByteArrayByte(327) = StrArrayByte(486)
        ByteArrayByte(346) = StrArrayByte(487)
        ByteArrayByte(365) = StrArrayByte(488)
        ByteArrayByte(384) = StrArrayByte(489)
        ByteArrayByte(403) = StrArrayByte(490)
        ByteArrayByte(422) = StrArrayByte(491)
        ByteArrayByte(441) = StrArrayByte(492)
        ByteArrayByte(460) = StrArrayByte(493)
        ByteArrayByte(479) = StrArrayByte(494)
        ByteArrayByte(498) = StrArrayByte(495)
        ByteArrayByte(517) = StrArrayByte(496)
        ByteArrayByte(536) = StrArrayByte(497)
        ByteArrayByte(555) = StrArrayByte(498)
        ByteArrayByte(574) = StrArrayByte(499)
        ByteArrayByte(593) = StrArrayByte(500)
        ByteArrayByte(612) = StrArrayByte(501)
        ByteArrayByte(631) = StrArrayByte(502)
        ByteArrayByte(650) = StrArrayByte(503)
        ByteArrayByte(669) = StrArrayByte(504)
        ' Inputs 505-540: column 2, positions 2 to 667.
        ByteArrayByte(2) = StrArrayByte(505)
        ByteArrayByte(21) = StrArrayByte(506)
        ByteArrayByte(40) = StrArrayByte(507)
        ByteArrayByte(59) = StrArrayByte(508)
        ByteArrayByte(78) = StrArrayByte(509)
        ByteArrayByte(97) = StrArrayByte(510)
        ByteArrayByte(116) = StrArrayByte(511)
        ByteArrayByte(135) = StrArrayByte(512)
        ByteArrayByte(154) = StrArrayByte(513)
        ByteArrayByte(173) = StrArrayByte(514)
        ByteArrayByte(192) = StrArrayByte(515)
        ByteArrayByte(211) = StrArrayByte(516)
        ByteArrayByte(230) = StrArrayByte(517)
        ByteArrayByte(249) = StrArrayByte(518)
        ByteArrayByte(268) = StrArrayByte(519)
        ByteArrayByte(287) = StrArrayByte(520)
        ByteArrayByte(306) = StrArrayByte(521)
        ByteArrayByte(325) = StrArrayByte(522)
        ByteArrayByte(344) = StrArrayByte(523)
        ByteArrayByte(363) = StrArrayByte(524)
        ByteArrayByte(382) = StrArrayByte(525)
        ByteArrayByte(401) = StrArrayByte(526)
        ByteArrayByte(420) = StrArrayByte(527)
        ByteArrayByte(439) = StrArrayByte(528)
        ByteArrayByte(458) = StrArrayByte(529)
        ByteArrayByte(477) = StrArrayByte(530)
        ByteArrayByte(496) = StrArrayByte(531)
        ByteArrayByte(515) = StrArrayByte(532)
        ByteArrayByte(534) = StrArrayByte(533)
        ByteArrayByte(553) = StrArrayByte(534)
        ByteArrayByte(572) = StrArrayByte(535)
        ByteArrayByte(591) = StrArrayByte(536)
        ByteArrayByte(610) = StrArrayByte(537)
        ByteArrayByte(629) = StrArrayByte(538)
        ByteArrayByte(648) = StrArrayByte(539)
        ByteArrayByte(667) = StrArrayByte(540)
        ' Inputs 541-577: column 0, the other 37-character column, positions 0 to 684.
        ByteArrayByte(0) = StrArrayByte(541)
        ByteArrayByte(19) = StrArrayByte(542)
        ByteArrayByte(38) = StrArrayByte(543)
        ByteArrayByte(57) = StrArrayByte(544)
        ByteArrayByte(76) = StrArrayByte(545)
        ByteArrayByte(95) = StrArrayByte(546)
        ByteArrayByte(114) = StrArrayByte(547)
        ByteArrayByte(133) = StrArrayByte(548)
        ByteArrayByte(152) = StrArrayByte(549)
        ByteArrayByte(171) = StrArrayByte(550)
        ByteArrayByte(190) = StrArrayByte(551)
        ByteArrayByte(209) = StrArrayByte(552)
        ByteArrayByte(228) = StrArrayByte(553)
        ByteArrayByte(247) = StrArrayByte(554)
        ByteArrayByte(266) = StrArrayByte(555)
        ByteArrayByte(285) = StrArrayByte(556)
        ByteArrayByte(304) = StrArrayByte(557)
        ByteArrayByte(323) = StrArrayByte(558)
        ByteArrayByte(342) = StrArrayByte(559)
        ByteArrayByte(361) = StrArrayByte(560)
        ByteArrayByte(380) = StrArrayByte(561)
        ByteArrayByte(399) = StrArrayByte(562)
        ByteArrayByte(418) = StrArrayByte(563)
        ByteArrayByte(437) = StrArrayByte(564)
        ByteArrayByte(456) = StrArrayByte(565)
        ByteArrayByte(475) = StrArrayByte(566)
        ByteArrayByte(494) = StrArrayByte(567)
        ByteArrayByte(513) = StrArrayByte(568)
        ByteArrayByte(532) = StrArrayByte(569)
        ByteArrayByte(551) = StrArrayByte(570)
        ByteArrayByte(570) = StrArrayByte(571)
        ByteArrayByte(589) = StrArrayByte(572)
        ByteArrayByte(608) = StrArrayByte(573)
        ByteArrayByte(627) = StrArrayByte(574)
        ByteArrayByte(646) = StrArrayByte(575)
        ByteArrayByte(665) = StrArrayByte(576)
        ByteArrayByte(684) = StrArrayByte(577)
        ' Inputs 578-613: column 17, positions 17 to 682.
        ByteArrayByte(17) = StrArrayByte(578)
        ByteArrayByte(36) = StrArrayByte(579)
        ByteArrayByte(55) = StrArrayByte(580)
        ByteArrayByte(74) = StrArrayByte(581)
        ByteArrayByte(93) = StrArrayByte(582)
        ByteArrayByte(112) = StrArrayByte(583)
        ByteArrayByte(131) = StrArrayByte(584)
        ByteArrayByte(150) = StrArrayByte(585)
        ByteArrayByte(169) = StrArrayByte(586)
        ByteArrayByte(188) = StrArrayByte(587)
        ByteArrayByte(207) = StrArrayByte(588)
        ByteArrayByte(226) = StrArrayByte(589)
        ByteArrayByte(245) = StrArrayByte(590)
        ByteArrayByte(264) = StrArrayByte(591)
        ByteArrayByte(283) = StrArrayByte(592)
        ByteArrayByte(302) = StrArrayByte(593)
        ByteArrayByte(321) = StrArrayByte(594)
        ByteArrayByte(340) = StrArrayByte(595)
        ByteArrayByte(359) = StrArrayByte(596)
        ByteArrayByte(378) = StrArrayByte(597)
        ByteArrayByte(397) = StrArrayByte(598)
        ByteArrayByte(416) = StrArrayByte(599)
        ByteArrayByte(435) = StrArrayByte(600)
        ByteArrayByte(454) = StrArrayByte(601)
        ByteArrayByte(473) = StrArrayByte(602)
        ByteArrayByte(492) = StrArrayByte(603)
        ByteArrayByte(511) = StrArrayByte(604)
        ByteArrayByte(530) = StrArrayByte(605)
        ByteArrayByte(549) = StrArrayByte(606)
        ByteArrayByte(568) = StrArrayByte(607)
        ByteArrayByte(587) = StrArrayByte(608)
        ByteArrayByte(606) = StrArrayByte(609)
        ByteArrayByte(625) = StrArrayByte(610)
        ByteArrayByte(644) = StrArrayByte(611)
        ByteArrayByte(663) = StrArrayByte(612)
        ByteArrayByte(682) = StrArrayByte(613)
        ' Inputs 614-649: column 15, positions 15 to 680.
        ByteArrayByte(15) = StrArrayByte(614)
        ByteArrayByte(34) = StrArrayByte(615)
        ByteArrayByte(53) = StrArrayByte(616)
        ByteArrayByte(72) = StrArrayByte(617)
        ByteArrayByte(91) = StrArrayByte(618)
        ByteArrayByte(110) = StrArrayByte(619)
        ByteArrayByte(129) = StrArrayByte(620)
        ByteArrayByte(148) = StrArrayByte(621)
        ByteArrayByte(167) = StrArrayByte(622)
        ByteArrayByte(186) = StrArrayByte(623)
        ByteArrayByte(205) = StrArrayByte(624)
        ByteArrayByte(224) = StrArrayByte(625)
        ByteArrayByte(243) = StrArrayByte(626)
        ByteArrayByte(262) = StrArrayByte(627)
        ByteArrayByte(281) = StrArrayByte(628)
        ByteArrayByte(300) = StrArrayByte(629)
        ByteArrayByte(319) = StrArrayByte(630)
        ByteArrayByte(338) = StrArrayByte(631)
        ByteArrayByte(357) = StrArrayByte(632)
        ByteArrayByte(376) = StrArrayByte(633)
        ByteArrayByte(395) = StrArrayByte(634)
        ByteArrayByte(414) = StrArrayByte(635)
        ByteArrayByte(433) = StrArrayByte(636)
        ByteArrayByte(452) = StrArrayByte(637)
        ByteArrayByte(471) = StrArrayByte(638)
        ByteArrayByte(490) = StrArrayByte(639)
        ByteArrayByte(509) = StrArrayByte(640)
        ByteArrayByte(528) = StrArrayByte(641)
        ByteArrayByte(547) = StrArrayByte(642)
        ByteArrayByte(566) = StrArrayByte(643)
        ByteArrayByte(585) = StrArrayByte(644)
        ByteArrayByte(604) = StrArrayByte(645)
        ByteArrayByte(623) = StrArrayByte(646)
        ByteArrayByte(642) = StrArrayByte(647)
        ByteArrayByte(661) = StrArrayByte(648)
        ByteArrayByte(680) = StrArrayByte(649)
        ' Inputs 650-685: column 13, positions 13 to 678, completing all 19 columns.
        ByteArrayByte(13) = StrArrayByte(650)
        ByteArrayByte(32) = StrArrayByte(651)
        ByteArrayByte(51) = StrArrayByte(652)
        ByteArrayByte(70) = StrArrayByte(653)
        ByteArrayByte(89) = StrArrayByte(654)
        ByteArrayByte(108) = StrArrayByte(655)
        ByteArrayByte(127) = StrArrayByte(656)
        ByteArrayByte(146) = StrArrayByte(657)
        ByteArrayByte(165) = StrArrayByte(658)
        ByteArrayByte(184) = StrArrayByte(659)
        ByteArrayByte(203) = StrArrayByte(660)
        ByteArrayByte(222) = StrArrayByte(661)
        ByteArrayByte(241) = StrArrayByte(662)
        ByteArrayByte(260) = StrArrayByte(663)
        ByteArrayByte(279) = StrArrayByte(664)
        ByteArrayByte(298) = StrArrayByte(665)
        ByteArrayByte(317) = StrArrayByte(666)
        ByteArrayByte(336) = StrArrayByte(667)
        ByteArrayByte(355) = StrArrayByte(668)
        ByteArrayByte(374) = StrArrayByte(669)
        ByteArrayByte(393) = StrArrayByte(670)
        ByteArrayByte(412) = StrArrayByte(671)
        ByteArrayByte(431) = StrArrayByte(672)
        ByteArrayByte(450) = StrArrayByte(673)
        ByteArrayByte(469) = StrArrayByte(674)
        ByteArrayByte(488) = StrArrayByte(675)
        ByteArrayByte(507) = StrArrayByte(676)
        ByteArrayByte(526) = StrArrayByte(677)
        ByteArrayByte(545) = StrArrayByte(678)
        ByteArrayByte(564) = StrArrayByte(679)
        ByteArrayByte(583) = StrArrayByte(680)
        ByteArrayByte(602) = StrArrayByte(681)
        ByteArrayByte(621) = StrArrayByte(682)
        ByteArrayByte(640) = StrArrayByte(683)
        ByteArrayByte(659) = StrArrayByte(684)
        ByteArrayByte(678) = StrArrayByte(685)
        ' Bytes go back to ASCII text of the same 686 characters for SwapHalves.
        Return System.Text.Encoding.ASCII.GetString(ByteArrayByte)

    End Function

    ''' <summary>
    ''' Second unscrambling step, applied after the first half swap. It uses the same column scheme
    ''' with stride 17, taking columns in the order 15, 9, 3, 14, 8, 2, 13, 7, 1, 12, 6, 0, 11, 5,
    ''' 16, 10, 4, each 6 less modulo 17. Since 686 = 17 × 40 + 6, columns 0-5 take 41 characters
    ''' and the other eleven take 40.
    ''' </summary>
    Private Function SHIFTAA(ByVal StrAA As String, ByVal MyLen As Int32) As String

        Dim ByteArrayByte(MyLen - 1) As Byte
        Dim StrArrayByte(MyLen - 1) As Byte

        StrArrayByte = System.Text.Encoding.ASCII.GetBytes(StrAA)
        ' Inputs 0-39: column 15, positions 15 to 678.
        ByteArrayByte(15) = StrArrayByte(0)
        ByteArrayByte(32) = StrArrayByte(1)
        ByteArrayByte(49) = StrArrayByte(2)
        ByteArrayByte(66) = StrArrayByte(3)
        ByteArrayByte(83) = StrArrayByte(4)
        ByteArrayByte(100) = StrArrayByte(5)
        ByteArrayByte(117) = StrArrayByte(6)
        ByteArrayByte(134) = StrArrayByte(7)
        ByteArrayByte(151) = StrArrayByte(8)
        ByteArrayByte(168) = StrArrayByte(9)
        ByteArrayByte(185) = StrArrayByte(10)
        ByteArrayByte(202) = StrArrayByte(11)
        ByteArrayByte(219) = StrArrayByte(12)
        ByteArrayByte(236) = StrArrayByte(13)
        ByteArrayByte(253) = StrArrayByte(14)
        ByteArrayByte(270) = StrArrayByte(15)
        ByteArrayByte(287) = StrArrayByte(16)
        ByteArrayByte(304) = StrArrayByte(17)
        ByteArrayByte(321) = StrArrayByte(18)
        ByteArrayByte(338) = StrArrayByte(19)
        ByteArrayByte(355) = StrArrayByte(20)
        ByteArrayByte(372) = StrArrayByte(21)
        ByteArrayByte(389) = StrArrayByte(22)
        ByteArrayByte(406) = StrArrayByte(23)
        ByteArrayByte(423) = StrArrayByte(24)
        ByteArrayByte(440) = StrArrayByte(25)
        ByteArrayByte(457) = StrArrayByte(26)
        ByteArrayByte(474) = StrArrayByte(27)
        ByteArrayByte(491) = StrArrayByte(28)
        ByteArrayByte(508) = StrArrayByte(29)
        ByteArrayByte(525) = StrArrayByte(30)
        ByteArrayByte(542) = StrArrayByte(31)
        ByteArrayByte(559) = StrArrayByte(32)
        ByteArrayByte(576) = StrArrayByte(33)
        ByteArrayByte(593) = StrArrayByte(34)
        ByteArrayByte(610) = StrArrayByte(35)
        ByteArrayByte(627) = StrArrayByte(36)
        ByteArrayByte(644) = StrArrayByte(37)
        ByteArrayByte(661) = StrArrayByte(38)
        ByteArrayByte(678) = StrArrayByte(39)
        ' Inputs 40-79: column 9, positions 9 to 672.
        ByteArrayByte(9) = StrArrayByte(40)
        ByteArrayByte(26) = StrArrayByte(41)
        ByteArrayByte(43) = StrArrayByte(42)
        ByteArrayByte(60) = StrArrayByte(43)
        ByteArrayByte(77) = StrArrayByte(44)
        ByteArrayByte(94) = StrArrayByte(45)
        ByteArrayByte(111) = StrArrayByte(46)
        ByteArrayByte(128) = StrArrayByte(47)
        ByteArrayByte(145) = StrArrayByte(48)
        ByteArrayByte(162) = StrArrayByte(49)
        ByteArrayByte(179) = StrArrayByte(50)
        ByteArrayByte(196) = StrArrayByte(51)
        ByteArrayByte(213) = StrArrayByte(52)
        ByteArrayByte(230) = StrArrayByte(53)
        ByteArrayByte(247) = StrArrayByte(54)
        ByteArrayByte(264) = StrArrayByte(55)
        ByteArrayByte(281) = StrArrayByte(56)
        ByteArrayByte(298) = StrArrayByte(57)
        ByteArrayByte(315) = StrArrayByte(58)
        ByteArrayByte(332) = StrArrayByte(59)
        ByteArrayByte(349) = StrArrayByte(60)
        ByteArrayByte(366) = StrArrayByte(61)
        ByteArrayByte(383) = StrArrayByte(62)
        ByteArrayByte(400) = StrArrayByte(63)
        ByteArrayByte(417) = StrArrayByte(64)
        ByteArrayByte(434) = StrArrayByte(65)
        ByteArrayByte(451) = StrArrayByte(66)
        ByteArrayByte(468) = StrArrayByte(67)
        ByteArrayByte(485) = StrArrayByte(68)
        ByteArrayByte(502) = StrArrayByte(69)
        ByteArrayByte(519) = StrArrayByte(70)
        ByteArrayByte(536) = StrArrayByte(71)
        ByteArrayByte(553) = StrArrayByte(72)
        ByteArrayByte(570) = StrArrayByte(73)
        ByteArrayByte(587) = StrArrayByte(74)
        ByteArrayByte(604) = StrArrayByte(75)
        ByteArrayByte(621) = StrArrayByte(76)
        ByteArrayByte(638) = StrArrayByte(77)
        ByteArrayByte(655) = StrArrayByte(78)
        ByteArrayByte(672) = StrArrayByte(79)
        ' Inputs 80-120: column 3, 41 characters, positions 3 to 683.
        ByteArrayByte(3) = StrArrayByte(80)
        ByteArrayByte(20) = StrArrayByte(81)
        ByteArrayByte(37) = StrArrayByte(82)
        ByteArrayByte(54) = StrArrayByte(83)
        ByteArrayByte(71) = StrArrayByte(84)
        ByteArrayByte(88) = StrArrayByte(85)
        ByteArrayByte(105) = StrArrayByte(86)
        ByteArrayByte(122) = StrArrayByte(87)
        ByteArrayByte(139) = StrArrayByte(88)
        ByteArrayByte(156) = StrArrayByte(89)
        ByteArrayByte(173) = StrArrayByte(90)
        ByteArrayByte(190) = StrArrayByte(91)
        ByteArrayByte(207) = StrArrayByte(92)
        ByteArrayByte(224) = StrArrayByte(93)
        ByteArrayByte(241) = StrArrayByte(94)
        ByteArrayByte(258) = StrArrayByte(95)
        ByteArrayByte(275) = StrArrayByte(96)
        ByteArrayByte(292) = StrArrayByte(97)
        ByteArrayByte(309) = StrArrayByte(98)
        ByteArrayByte(326) = StrArrayByte(99)
        ByteArrayByte(343) = StrArrayByte(100)
        ByteArrayByte(360) = StrArrayByte(101)
        ByteArrayByte(377) = StrArrayByte(102)
        ByteArrayByte(394) = StrArrayByte(103)
        ByteArrayByte(411) = StrArrayByte(104)
        ByteArrayByte(428) = StrArrayByte(105)
        ByteArrayByte(445) = StrArrayByte(106)
        ByteArrayByte(462) = StrArrayByte(107)
        ByteArrayByte(479) = StrArrayByte(108)
        ByteArrayByte(496) = StrArrayByte(109)
        ByteArrayByte(513) = StrArrayByte(110)
        ByteArrayByte(530) = StrArrayByte(111)
        ByteArrayByte(547) = StrArrayByte(112)
        ByteArrayByte(564) = StrArrayByte(113)
        ByteArrayByte(581) = StrArrayByte(114)
        ByteArrayByte(598) = StrArrayByte(115)
        ByteArrayByte(615) = StrArrayByte(116)
        ByteArrayByte(632) = StrArrayByte(117)
        ByteArrayByte(649) = StrArrayByte(118)
        ByteArrayByte(666) = StrArrayByte(119)
        ByteArrayByte(683) = StrArrayByte(120)
        ' Inputs 121-160: column 14, positions 14 to 677.
        ByteArrayByte(14) = StrArrayByte(121)
        ByteArrayByte(31) = StrArrayByte(122)
        ByteArrayByte(48) = StrArrayByte(123)
        ByteArrayByte(65) = StrArrayByte(124)
        ByteArrayByte(82) = StrArrayByte(125)
        ByteArrayByte(99) = StrArrayByte(126)
        ByteArrayByte(116) = StrArrayByte(127)
        ByteArrayByte(133) = StrArrayByte(128)
        ByteArrayByte(150) = StrArrayByte(129)
        ByteArrayByte(167) = StrArrayByte(130)
        ByteArrayByte(184) = StrArrayByte(131)
        ByteArrayByte(201) = StrArrayByte(132)
        ByteArrayByte(218) = StrArrayByte(133)
        ByteArrayByte(235) = StrArrayByte(134)
        ByteArrayByte(252) = StrArrayByte(135)
        ByteArrayByte(269) = StrArrayByte(136)
        ByteArrayByte(286) = StrArrayByte(137)
        ByteArrayByte(303) = StrArrayByte(138)
        ByteArrayByte(320) = StrArrayByte(139)
        ByteArrayByte(337) = StrArrayByte(140)
        ByteArrayByte(354) = StrArrayByte(141)
        ByteArrayByte(371) = StrArrayByte(142)
        ByteArrayByte(388) = StrArrayByte(143)
        ByteArrayByte(405) = StrArrayByte(144)
        ByteArrayByte(422) = StrArrayByte(145)
        ByteArrayByte(439) = StrArrayByte(146)
        ByteArrayByte(456) = StrArrayByte(147)
        ByteArrayByte(473) = StrArrayByte(148)
        ByteArrayByte(490) = StrArrayByte(149)
        ByteArrayByte(507) = StrArrayByte(150)
        ByteArrayByte(524) = StrArrayByte(151)
        ByteArrayByte(541) = StrArrayByte(152)
        ByteArrayByte(558) = StrArrayByte(153)
        ByteArrayByte(575) = StrArrayByte(154)
        ByteArrayByte(592) = StrArrayByte(155)
        ByteArrayByte(609) = StrArrayByte(156)
        ByteArrayByte(626) = StrArrayByte(157)
        ByteArrayByte(643) = StrArrayByte(158)
        ByteArrayByte(660) = StrArrayByte(159)
        ByteArrayByte(677) = StrArrayByte(160)
        ' Inputs 161-200: column 8, positions 8 to 671.
        ByteArrayByte(8) = StrArrayByte(161)
        ByteArrayByte(25) = StrArrayByte(162)
        ByteArrayByte(42) = StrArrayByte(163)
        ByteArrayByte(59) = StrArrayByte(164)
        ByteArrayByte(76) = StrArrayByte(165)
        ByteArrayByte(93) = StrArrayByte(166)
        ByteArrayByte(110) = StrArrayByte(167)
        ByteArrayByte(127) = StrArrayByte(168)
        ByteArrayByte(144) = StrArrayByte(169)
        ByteArrayByte(161) = StrArrayByte(170)
        ByteArrayByte(178) = StrArrayByte(171)
        ByteArrayByte(195) = StrArrayByte(172)
        ByteArrayByte(212) = StrArrayByte(173)
        ByteArrayByte(229) = StrArrayByte(174)
        ByteArrayByte(246) = StrArrayByte(175)
        ByteArrayByte(263) = StrArrayByte(176)
        ByteArrayByte(280) = StrArrayByte(177)
        ByteArrayByte(297) = StrArrayByte(178)
        ByteArrayByte(314) = StrArrayByte(179)
        ByteArrayByte(331) = StrArrayByte(180)
        ByteArrayByte(348) = StrArrayByte(181)
        ByteArrayByte(365) = StrArrayByte(182)
        ByteArrayByte(382) = StrArrayByte(183)
        ByteArrayByte(399) = StrArrayByte(184)
        ByteArrayByte(416) = StrArrayByte(185)
        ByteArrayByte(433) = StrArrayByte(186)
        ByteArrayByte(450) = StrArrayByte(187)
        ByteArrayByte(467) = StrArrayByte(188)
        ByteArrayByte(484) = StrArrayByte(189)
        ByteArrayByte(501) = StrArrayByte(190)
        ByteArrayByte(518) = StrArrayByte(191)
        ByteArrayByte(535) = StrArrayByte(192)
        ByteArrayByte(552) = StrArrayByte(193)
        ByteArrayByte(569) = StrArrayByte(194)
        ByteArrayByte(586) = StrArrayByte(195)
        ByteArrayByte(603) = StrArrayByte(196)
        ByteArrayByte(620) = StrArrayByte(197)
        ByteArrayByte(637) = StrArrayByte(198)
        ByteArrayByte(654) = StrArrayByte(199)
        ByteArrayByte(671) = StrArrayByte(200)
        ' Inputs 201-241: column 2, 41 characters, positions 2 to 682.
        ByteArrayByte(2) = StrArrayByte(201)
        ByteArrayByte(19) = StrArrayByte(202)
        ByteArrayByte(36) = StrArrayByte(203)
        ByteArrayByte(53) = StrArrayByte(204)
        ByteArrayByte(70) = StrArrayByte(205)
        ByteArrayByte(87) = StrArrayByte(206)
        ByteArrayByte(104) = StrArrayByte(207)
        ByteArrayByte(121) = StrArrayByte(208)
        ByteArrayByte(138) = StrArrayByte(209)
        ByteArrayByte(155) = StrArrayByte(210)
        ByteArrayByte(172) = StrArrayByte(211)
        ByteArrayByte(189) = StrArrayByte(212)
        ByteArrayByte(206) = StrArrayByte(213)
        ByteArrayByte(223) = StrArrayByte(214)
        ByteArrayByte(240) = StrArrayByte(215)
        ByteArrayByte(257) = StrArrayByte(216)
        ByteArrayByte(274) = StrArrayByte(217)
        ByteArrayByte(291) = StrArrayByte(218)
        ByteArrayByte(308) = StrArrayByte(219)
        ByteArrayByte(325) = StrArrayByte(220)
        ByteArrayByte(342) = StrArrayByte(221)
        ByteArrayByte(359) = StrArrayByte(222)
        ByteArrayByte(376) = StrArrayByte(223)
        ByteArrayByte(393) = StrArrayByte(224)
        ByteArrayByte(410) = StrArrayByte(225)
        ByteArrayByte(427) = StrArrayByte(226)
        ByteArrayByte(444) = StrArrayByte(227)
        ByteArrayByte(461) = StrArrayByte(228)
        ByteArrayByte(478) = StrArrayByte(229)
        ByteArrayByte(495) = StrArrayByte(230)
        ByteArrayByte(512) = StrArrayByte(231)
        ByteArrayByte(529) = StrArrayByte(232)
        ByteArrayByte(546) = StrArrayByte(233)
        ByteArrayByte(563) = StrArrayByte(234)
        ByteArrayByte(580) = StrArrayByte(235)
        ByteArrayByte(597) = StrArrayByte(236)
        ByteArrayByte(614) = StrArrayByte(237)
        ByteArrayByte(631) = StrArrayByte(238)
        ByteArrayByte(648) = StrArrayByte(239)
        ByteArrayByte(665) = StrArrayByte(240)
        ByteArrayByte(682) = StrArrayByte(241)
        ' Inputs 242-281: column 13, positions 13 to 676.
        ByteArrayByte(13) = StrArrayByte(242)
        ByteArrayByte(30) = StrArrayByte(243)
        ByteArrayByte(47) = StrArrayByte(244)
        ByteArrayByte(64) = StrArrayByte(245)
        ByteArrayByte(81) = StrArrayByte(246)
        ByteArrayByte(98) = StrArrayByte(247)
        ByteArrayByte(115) = StrArrayByte(248)
        ByteArrayByte(132) = StrArrayByte(249)
        ByteArrayByte(149) = StrArrayByte(250)
        ByteArrayByte(166) = StrArrayByte(251)
        ByteArrayByte(183) = StrArrayByte(252)
        ByteArrayByte(200) = StrArrayByte(253)
        ByteArrayByte(217) = StrArrayByte(254)
        ByteArrayByte(234) = StrArrayByte(255)
        ByteArrayByte(251) = StrArrayByte(256)
        ByteArrayByte(268) = StrArrayByte(257)
        ByteArrayByte(285) = StrArrayByte(258)
        ByteArrayByte(302) = StrArrayByte(259)
        ByteArrayByte(319) = StrArrayByte(260)
        ByteArrayByte(336) = StrArrayByte(261)
        ByteArrayByte(353) = StrArrayByte(262)
        ByteArrayByte(370) = StrArrayByte(263)
        ByteArrayByte(387) = StrArrayByte(264)
        ByteArrayByte(404) = StrArrayByte(265)
        ByteArrayByte(421) = StrArrayByte(266)
        ByteArrayByte(438) = StrArrayByte(267)
        ByteArrayByte(455) = StrArrayByte(268)
        ByteArrayByte(472) = StrArrayByte(269)
        ByteArrayByte(489) = StrArrayByte(270)
        ByteArrayByte(506) = StrArrayByte(271)
        ByteArrayByte(523) = StrArrayByte(272)
        ByteArrayByte(540) = StrArrayByte(273)
        ByteArrayByte(557) = StrArrayByte(274)
        ByteArrayByte(574) = StrArrayByte(275)
        ByteArrayByte(591) = StrArrayByte(276)
        ByteArrayByte(608) = StrArrayByte(277)
        ByteArrayByte(625) = StrArrayByte(278)
        ByteArrayByte(642) = StrArrayByte(279)
        ByteArrayByte(659) = StrArrayByte(280)
        ByteArrayByte(676) = StrArrayByte(281)
        ' Inputs 282-321: column 7, positions 7 to 670.
        ByteArrayByte(7) = StrArrayByte(282)
        ByteArrayByte(24) = StrArrayByte(283)
        ByteArrayByte(41) = StrArrayByte(284)
        ByteArrayByte(58) = StrArrayByte(285)
        ByteArrayByte(75) = StrArrayByte(286)
        ByteArrayByte(92) = StrArrayByte(287)
        ByteArrayByte(109) = StrArrayByte(288)
        ByteArrayByte(126) = StrArrayByte(289)
        ByteArrayByte(143) = StrArrayByte(290)
        ByteArrayByte(160) = StrArrayByte(291)
        ByteArrayByte(177) = StrArrayByte(292)
        ByteArrayByte(194) = StrArrayByte(293)
        ByteArrayByte(211) = StrArrayByte(294)
        ByteArrayByte(228) = StrArrayByte(295)
        ByteArrayByte(245) = StrArrayByte(296)
        ByteArrayByte(262) = StrArrayByte(297)
        ByteArrayByte(279) = StrArrayByte(298)
        ByteArrayByte(296) = StrArrayByte(299)
        ByteArrayByte(313) = StrArrayByte(300)
        ByteArrayByte(330) = StrArrayByte(301)
        ByteArrayByte(347) = StrArrayByte(302)
        ByteArrayByte(364) = StrArrayByte(303)
        ByteArrayByte(381) = StrArrayByte(304)
        ByteArrayByte(398) = StrArrayByte(305)
        ByteArrayByte(415) = StrArrayByte(306)
        ByteArrayByte(432) = StrArrayByte(307)
        ByteArrayByte(449) = StrArrayByte(308)
        ByteArrayByte(466) = StrArrayByte(309)
        ByteArrayByte(483) = StrArrayByte(310)
        ByteArrayByte(500) = StrArrayByte(311)
        ByteArrayByte(517) = StrArrayByte(312)
        ByteArrayByte(534) = StrArrayByte(313)
        ByteArrayByte(551) = StrArrayByte(314)
        ByteArrayByte(568) = StrArrayByte(315)
        ByteArrayByte(585) = StrArrayByte(316)
        ByteArrayByte(602) = StrArrayByte(317)
        ByteArrayByte(619) = StrArrayByte(318)
        ByteArrayByte(636) = StrArrayByte(319)
        ByteArrayByte(653) = StrArrayByte(320)
        ByteArrayByte(670) = StrArrayByte(321)
        ' Inputs 322-362: column 1, 41 characters, positions 1 to 681.
        ByteArrayByte(1) = StrArrayByte(322)
        ByteArrayByte(18) = StrArrayByte(323)
        ByteArrayByte(35) = StrArrayByte(324)
        ByteArrayByte(52) = StrArrayByte(325)
        ByteArrayByte(69) = StrArrayByte(326)
        ByteArrayByte(86) = StrArrayByte(327)
        ByteArrayByte(103) = StrArrayByte(328)
        ByteArrayByte(120) = StrArrayByte(329)
        ByteArrayByte(137) = StrArrayByte(330)
        ByteArrayByte(154) = StrArrayByte(331)
        ByteArrayByte(171) = StrArrayByte(332)
        ByteArrayByte(188) = StrArrayByte(333)
        ByteArrayByte(205) = StrArrayByte(334)
        ByteArrayByte(222) = StrArrayByte(335)
        ByteArrayByte(239) = StrArrayByte(336)
        ByteArrayByte(256) = StrArrayByte(337)
        ByteArrayByte(273) = StrArrayByte(338)
        ByteArrayByte(290) = StrArrayByte(339)
        ByteArrayByte(307) = StrArrayByte(340)
        ByteArrayByte(324) = StrArrayByte(341)
        ByteArrayByte(341) = StrArrayByte(342)
        ByteArrayByte(358) = StrArrayByte(343)
        ByteArrayByte(375) = StrArrayByte(344)
        ByteArrayByte(392) = StrArrayByte(345)
        ByteArrayByte(409) = StrArrayByte(346)
        ByteArrayByte(426) = StrArrayByte(347)
        ByteArrayByte(443) = StrArrayByte(348)
        ByteArrayByte(460) = StrArrayByte(349)
        ByteArrayByte(477) = StrArrayByte(350)
        ByteArrayByte(494) = StrArrayByte(351)
        ByteArrayByte(511) = StrArrayByte(352)
        ByteArrayByte(528) = StrArrayByte(353)
        ByteArrayByte(545) = StrArrayByte(354)
        ByteArrayByte(562) = StrArrayByte(355)
        ByteArrayByte(579) = StrArrayByte(356)
        ByteArrayByte(596) = StrArrayByte(357)
        ByteArrayByte(613) = StrArrayByte(358)
        ByteArrayByte(630) = StrArrayByte(359)
        ByteArrayByte(647) = StrArrayByte(360)
        ByteArrayByte(664) = StrArrayByte(361)
        ByteArrayByte(681) = StrArrayByte(362)
        ' Inputs 363-402: column 12, positions 12 to 675.
        ByteArrayByte(12) = StrArrayByte(363)
        ByteArrayByte(29) = StrArrayByte(364)
        ByteArrayByte(46) = StrArrayByte(365)
        ByteArrayByte(63) = StrArrayByte(366)
        ByteArrayByte(80) = StrArrayByte(367)
        ByteArrayByte(97) = StrArrayByte(368)
        ByteArrayByte(114) = StrArrayByte(369)
        ByteArrayByte(131) = StrArrayByte(370)
        ByteArrayByte(148) = StrArrayByte(371)
        ByteArrayByte(165) = StrArrayByte(372)
        ByteArrayByte(182) = StrArrayByte(373)
        ByteArrayByte(199) = StrArrayByte(374)
        ByteArrayByte(216) = StrArrayByte(375)
        ByteArrayByte(233) = StrArrayByte(376)
        ByteArrayByte(250) = StrArrayByte(377)
        ByteArrayByte(267) = StrArrayByte(378)
        ByteArrayByte(284) = StrArrayByte(379)
        ByteArrayByte(301) = StrArrayByte(380)
        ByteArrayByte(318) = StrArrayByte(381)
        ByteArrayByte(335) = StrArrayByte(382)
        ByteArrayByte(352) = StrArrayByte(383)
        ByteArrayByte(369) = StrArrayByte(384)
        ByteArrayByte(386) = StrArrayByte(385)
        ByteArrayByte(403) = StrArrayByte(386)
        ByteArrayByte(420) = StrArrayByte(387)
        ByteArrayByte(437) = StrArrayByte(388)
        ByteArrayByte(454) = StrArrayByte(389)
        ByteArrayByte(471) = StrArrayByte(390)
        ByteArrayByte(488) = StrArrayByte(391)
        ByteArrayByte(505) = StrArrayByte(392)
        ByteArrayByte(522) = StrArrayByte(393)
        ByteArrayByte(539) = StrArrayByte(394)
        ByteArrayByte(556) = StrArrayByte(395)
        ByteArrayByte(573) = StrArrayByte(396)
        ByteArrayByte(590) = StrArrayByte(397)
        ByteArrayByte(607) = StrArrayByte(398)
        ByteArrayByte(624) = StrArrayByte(399)
        ByteArrayByte(641) = StrArrayByte(400)
        ByteArrayByte(658) = StrArrayByte(401)
        ByteArrayByte(675) = StrArrayByte(402)
        ' Inputs 403-442: column 6, positions 6 to 669.
        ByteArrayByte(6) = StrArrayByte(403)
        ByteArrayByte(23) = StrArrayByte(404)
        ByteArrayByte(40) = StrArrayByte(405)
        ByteArrayByte(57) = StrArrayByte(406)
        ByteArrayByte(74) = StrArrayByte(407)
        ByteArrayByte(91) = StrArrayByte(408)
        ByteArrayByte(108) = StrArrayByte(409)
        ByteArrayByte(125) = StrArrayByte(410)
        ByteArrayByte(142) = StrArrayByte(411)
        ByteArrayByte(159) = StrArrayByte(412)
        ByteArrayByte(176) = StrArrayByte(413)
        ByteArrayByte(193) = StrArrayByte(414)
        ByteArrayByte(210) = StrArrayByte(415)
        ByteArrayByte(227) = StrArrayByte(416)
        ByteArrayByte(244) = StrArrayByte(417)
        ByteArrayByte(261) = StrArrayByte(418)
        ByteArrayByte(278) = StrArrayByte(419)
        ByteArrayByte(295) = StrArrayByte(420)
        ByteArrayByte(312) = StrArrayByte(421)
        ByteArrayByte(329) = StrArrayByte(422)
        ByteArrayByte(346) = StrArrayByte(423)
        ByteArrayByte(363) = StrArrayByte(424)
        ByteArrayByte(380) = StrArrayByte(425)
        ByteArrayByte(397) = StrArrayByte(426)
        ByteArrayByte(414) = StrArrayByte(427)
        ByteArrayByte(431) = StrArrayByte(428)
        ByteArrayByte(448) = StrArrayByte(429)
        ByteArrayByte(465) = StrArrayByte(430)
        ByteArrayByte(482) = StrArrayByte(431)
        ByteArrayByte(499) = StrArrayByte(432)
        ByteArrayByte(516) = StrArrayByte(433)
        ByteArrayByte(533) = StrArrayByte(434)
        ByteArrayByte(550) = StrArrayByte(435)
        ByteArrayByte(567) = StrArrayByte(436)
        ByteArrayByte(584) = StrArrayByte(437)
        ByteArrayByte(601) = StrArrayByte(438)
        ByteArrayByte(618) = StrArrayByte(439)
        ByteArrayByte(635) = StrArrayByte(440)
        ByteArrayByte(652) = StrArrayByte(441)
        ByteArrayByte(669) = StrArrayByte(442)
        ' Inputs 443-483: column 0, 41 characters, positions 0 to 680.
        ByteArrayByte(0) = StrArrayByte(443)
        ByteArrayByte(17) = StrArrayByte(444)
        ByteArrayByte(34) = StrArrayByte(445)
        ByteArrayByte(51) = StrArrayByte(446)
        ByteArrayByte(68) = StrArrayByte(447)
        ByteArrayByte(85) = StrArrayByte(448)
        ByteArrayByte(102) = StrArrayByte(449)
        ByteArrayByte(119) = StrArrayByte(450)
        ByteArrayByte(136) = StrArrayByte(451)
        ByteArrayByte(153) = StrArrayByte(452)
        ByteArrayByte(170) = StrArrayByte(453)
        ByteArrayByte(187) = StrArrayByte(454)
        ByteArrayByte(204) = StrArrayByte(455)
        ByteArrayByte(221) = StrArrayByte(456)
        ByteArrayByte(238) = StrArrayByte(457)
        ByteArrayByte(255) = StrArrayByte(458)
        ByteArrayByte(272) = StrArrayByte(459)
        ByteArrayByte(289) = StrArrayByte(460)
        ByteArrayByte(306) = StrArrayByte(461)
        ByteArrayByte(323) = StrArrayByte(462)
        ByteArrayByte(340) = StrArrayByte(463)
        ByteArrayByte(357) = StrArrayByte(464)
        ByteArrayByte(374) = StrArrayByte(465)
        ByteArrayByte(391) = StrArrayByte(466)
        ByteArrayByte(408) = StrArrayByte(467)
        ByteArrayByte(425) = StrArrayByte(468)
        ByteArrayByte(442) = StrArrayByte(469)
        ByteArrayByte(459) = StrArrayByte(470)
        ByteArrayByte(476) = StrArrayByte(471)
        ByteArrayByte(493) = StrArrayByte(472)
        ByteArrayByte(510) = StrArrayByte(473)
        ByteArrayByte(527) = StrArrayByte(474)
        ByteArrayByte(544) = StrArrayByte(475)
        ByteArrayByte(561) = StrArrayByte(476)
        ByteArrayByte(578) = StrArrayByte(477)
        ByteArrayByte(595) = StrArrayByte(478)
        ByteArrayByte(612) = StrArrayByte(479)
        ByteArrayByte(629) = StrArrayByte(480)
        ByteArrayByte(646) = StrArrayByte(481)
        ByteArrayByte(663) = StrArrayByte(482)
        ByteArrayByte(680) = StrArrayByte(483)
        ' Inputs 484-523: column 11, positions 11 to 674.
        ByteArrayByte(11) = StrArrayByte(484)
        ByteArrayByte(28) = StrArrayByte(485)
        ByteArrayByte(45) = StrArrayByte(486)
        ByteArrayByte(62) = StrArrayByte(487)
        ByteArrayByte(79) = StrArrayByte(488)
        ByteArrayByte(96) = StrArrayByte(489)
        ByteArrayByte(113) = StrArrayByte(490)
        ByteArrayByte(130) = StrArrayByte(491)
        ByteArrayByte(147) = StrArrayByte(492)
        ByteArrayByte(164) = StrArrayByte(493)
        ByteArrayByte(181) = StrArrayByte(494)
        ByteArrayByte(198) = StrArrayByte(495)
        ByteArrayByte(215) = StrArrayByte(496)
        ByteArrayByte(232) = StrArrayByte(497)
        ByteArrayByte(249) = StrArrayByte(498)
        ByteArrayByte(266) = StrArrayByte(499)
        ByteArrayByte(283) = StrArrayByte(500)
        ByteArrayByte(300) = StrArrayByte(501)
        ByteArrayByte(317) = StrArrayByte(502)
        ByteArrayByte(334) = StrArrayByte(503)
        ByteArrayByte(351) = StrArrayByte(504)
        ByteArrayByte(368) = StrArrayByte(505)
        ByteArrayByte(385) = StrArrayByte(506)
        ByteArrayByte(402) = StrArrayByte(507)
        ByteArrayByte(419) = StrArrayByte(508)
        ByteArrayByte(436) = StrArrayByte(509)
        ByteArrayByte(453) = StrArrayByte(510)
        ByteArrayByte(470) = StrArrayByte(511)
        ByteArrayByte(487) = StrArrayByte(512)
        ByteArrayByte(504) = StrArrayByte(513)
        ByteArrayByte(521) = StrArrayByte(514)
        ByteArrayByte(538) = StrArrayByte(515)
        ByteArrayByte(555) = StrArrayByte(516)
        ByteArrayByte(572) = StrArrayByte(517)
        ByteArrayByte(589) = StrArrayByte(518)
        ByteArrayByte(606) = StrArrayByte(519)
        ByteArrayByte(623) = StrArrayByte(520)
        ByteArrayByte(640) = StrArrayByte(521)
        ByteArrayByte(657) = StrArrayByte(522)
        ByteArrayByte(674) = StrArrayByte(523)
        ' Inputs 524-564: column 5, 41 characters, positions 5 to 685.
        ByteArrayByte(5) = StrArrayByte(524)
        ByteArrayByte(22) = StrArrayByte(525)
        ByteArrayByte(39) = StrArrayByte(526)
        ByteArrayByte(56) = StrArrayByte(527)
        ByteArrayByte(73) = StrArrayByte(528)
        ByteArrayByte(90) = StrArrayByte(529)
        ByteArrayByte(107) = StrArrayByte(530)
        ByteArrayByte(124) = StrArrayByte(531)
        ByteArrayByte(141) = StrArrayByte(532)
        ByteArrayByte(158) = StrArrayByte(533)
        ByteArrayByte(175) = StrArrayByte(534)
        ByteArrayByte(192) = StrArrayByte(535)
        ByteArrayByte(209) = StrArrayByte(536)
        ByteArrayByte(226) = StrArrayByte(537)
        ByteArrayByte(243) = StrArrayByte(538)
        ByteArrayByte(260) = StrArrayByte(539)
        ByteArrayByte(277) = StrArrayByte(540)
        ByteArrayByte(294) = StrArrayByte(541)
        ByteArrayByte(311) = StrArrayByte(542)
        ByteArrayByte(328) = StrArrayByte(543)
        ByteArrayByte(345) = StrArrayByte(544)
        ByteArrayByte(362) = StrArrayByte(545)
        ByteArrayByte(379) = StrArrayByte(546)
        ByteArrayByte(396) = StrArrayByte(547)
        ByteArrayByte(413) = StrArrayByte(548)
        ByteArrayByte(430) = StrArrayByte(549)
        ByteArrayByte(447) = StrArrayByte(550)
        ByteArrayByte(464) = StrArrayByte(551)
        ByteArrayByte(481) = StrArrayByte(552)
        ByteArrayByte(498) = StrArrayByte(553)
        ByteArrayByte(515) = StrArrayByte(554)
        ByteArrayByte(532) = StrArrayByte(555)
        ByteArrayByte(549) = StrArrayByte(556)
        ByteArrayByte(566) = StrArrayByte(557)
        ByteArrayByte(583) = StrArrayByte(558)
        ByteArrayByte(600) = StrArrayByte(559)
        ByteArrayByte(617) = StrArrayByte(560)
        ByteArrayByte(634) = StrArrayByte(561)
        ByteArrayByte(651) = StrArrayByte(562)
        ByteArrayByte(668) = StrArrayByte(563)
        ByteArrayByte(685) = StrArrayByte(564)
        ' Inputs 565-604: column 16, positions 16 to 679.
        ByteArrayByte(16) = StrArrayByte(565)
        ByteArrayByte(33) = StrArrayByte(566)
        ByteArrayByte(50) = StrArrayByte(567)
        ByteArrayByte(67) = StrArrayByte(568)
        ByteArrayByte(84) = StrArrayByte(569)
        ByteArrayByte(101) = StrArrayByte(570)
        ByteArrayByte(118) = StrArrayByte(571)
        ByteArrayByte(135) = StrArrayByte(572)
        ByteArrayByte(152) = StrArrayByte(573)
        ByteArrayByte(169) = StrArrayByte(574)
        ByteArrayByte(186) = StrArrayByte(575)
        ByteArrayByte(203) = StrArrayByte(576)
        ByteArrayByte(220) = StrArrayByte(577)
        ByteArrayByte(237) = StrArrayByte(578)
        ByteArrayByte(254) = StrArrayByte(579)
        ByteArrayByte(271) = StrArrayByte(580)
        ByteArrayByte(288) = StrArrayByte(581)
        ByteArrayByte(305) = StrArrayByte(582)
        ByteArrayByte(322) = StrArrayByte(583)
        ByteArrayByte(339) = StrArrayByte(584)
        ByteArrayByte(356) = StrArrayByte(585)
        ByteArrayByte(373) = StrArrayByte(586)
        ByteArrayByte(390) = StrArrayByte(587)
        ByteArrayByte(407) = StrArrayByte(588)
        ByteArrayByte(424) = StrArrayByte(589)
        ByteArrayByte(441) = StrArrayByte(590)
        ByteArrayByte(458) = StrArrayByte(591)
        ByteArrayByte(475) = StrArrayByte(592)
        ByteArrayByte(492) = StrArrayByte(593)
        ByteArrayByte(509) = StrArrayByte(594)
        ByteArrayByte(526) = StrArrayByte(595)
        ByteArrayByte(543) = StrArrayByte(596)
        ByteArrayByte(560) = StrArrayByte(597)
        ByteArrayByte(577) = StrArrayByte(598)
        ByteArrayByte(594) = StrArrayByte(599)
        ByteArrayByte(611) = StrArrayByte(600)
        ByteArrayByte(628) = StrArrayByte(601)
        ByteArrayByte(645) = StrArrayByte(602)
        ByteArrayByte(662) = StrArrayByte(603)
        ByteArrayByte(679) = StrArrayByte(604)
        ' Inputs 605-644: column 10, positions 10 to 673.
        ByteArrayByte(10) = StrArrayByte(605)
        ByteArrayByte(27) = StrArrayByte(606)
        ByteArrayByte(44) = StrArrayByte(607)
        ByteArrayByte(61) = StrArrayByte(608)
        ByteArrayByte(78) = StrArrayByte(609)
        ByteArrayByte(95) = StrArrayByte(610)
        ByteArrayByte(112) = StrArrayByte(611)
        ByteArrayByte(129) = StrArrayByte(612)
        ByteArrayByte(146) = StrArrayByte(613)
        ByteArrayByte(163) = StrArrayByte(614)
        ByteArrayByte(180) = StrArrayByte(615)
        ByteArrayByte(197) = StrArrayByte(616)
        ByteArrayByte(214) = StrArrayByte(617)
        ByteArrayByte(231) = StrArrayByte(618)
        ByteArrayByte(248) = StrArrayByte(619)
        ByteArrayByte(265) = StrArrayByte(620)
        ByteArrayByte(282) = StrArrayByte(621)
        ByteArrayByte(299) = StrArrayByte(622)
        ByteArrayByte(316) = StrArrayByte(623)
        ByteArrayByte(333) = StrArrayByte(624)
        ByteArrayByte(350) = StrArrayByte(625)
        ByteArrayByte(367) = StrArrayByte(626)
        ByteArrayByte(384) = StrArrayByte(627)
        ByteArrayByte(401) = StrArrayByte(628)
        ByteArrayByte(418) = StrArrayByte(629)
        ByteArrayByte(435) = StrArrayByte(630)
        ByteArrayByte(452) = StrArrayByte(631)
        ByteArrayByte(469) = StrArrayByte(632)
        ByteArrayByte(486) = StrArrayByte(633)
        ByteArrayByte(503) = StrArrayByte(634)
        ByteArrayByte(520) = StrArrayByte(635)
        ByteArrayByte(537) = StrArrayByte(636)
        ByteArrayByte(554) = StrArrayByte(637)
        ByteArrayByte(571) = StrArrayByte(638)
        ByteArrayByte(588) = StrArrayByte(639)
        ByteArrayByte(605) = StrArrayByte(640)
        ByteArrayByte(622) = StrArrayByte(641)
        ByteArrayByte(639) = StrArrayByte(642)
        ByteArrayByte(656) = StrArrayByte(643)
        ByteArrayByte(673) = StrArrayByte(644)
        ' Inputs 645-685: column 4, 41 characters, positions 4 to 684, the last of the 17 columns.
        ByteArrayByte(4) = StrArrayByte(645)
        ByteArrayByte(21) = StrArrayByte(646)
        ByteArrayByte(38) = StrArrayByte(647)
        ByteArrayByte(55) = StrArrayByte(648)
        ByteArrayByte(72) = StrArrayByte(649)
        ByteArrayByte(89) = StrArrayByte(650)
        ByteArrayByte(106) = StrArrayByte(651)
        ByteArrayByte(123) = StrArrayByte(652)
        ByteArrayByte(140) = StrArrayByte(653)
        ByteArrayByte(157) = StrArrayByte(654)
        ByteArrayByte(174) = StrArrayByte(655)
        ByteArrayByte(191) = StrArrayByte(656)
        ByteArrayByte(208) = StrArrayByte(657)
        ByteArrayByte(225) = StrArrayByte(658)
        ByteArrayByte(242) = StrArrayByte(659)
        ByteArrayByte(259) = StrArrayByte(660)
        ByteArrayByte(276) = StrArrayByte(661)
        ByteArrayByte(293) = StrArrayByte(662)
        ByteArrayByte(310) = StrArrayByte(663)
        ByteArrayByte(327) = StrArrayByte(664)
        ByteArrayByte(344) = StrArrayByte(665)
        ByteArrayByte(361) = StrArrayByte(666)
        ByteArrayByte(378) = StrArrayByte(667)
        ByteArrayByte(395) = StrArrayByte(668)
        ByteArrayByte(412) = StrArrayByte(669)
        ByteArrayByte(429) = StrArrayByte(670)
        ByteArrayByte(446) = StrArrayByte(671)
        ByteArrayByte(463) = StrArrayByte(672)
        ByteArrayByte(480) = StrArrayByte(673)
        ByteArrayByte(497) = StrArrayByte(674)
        ByteArrayByte(514) = StrArrayByte(675)
        ByteArrayByte(531) = StrArrayByte(676)
        ByteArrayByte(548) = StrArrayByte(677)
        ByteArrayByte(565) = StrArrayByte(678)
        ByteArrayByte(582) = StrArrayByte(679)
        ByteArrayByte(599) = StrArrayByte(680)
        ByteArrayByte(616) = StrArrayByte(681)
        ByteArrayByte(633) = StrArrayByte(682)
        ByteArrayByte(650) = StrArrayByte(683)
        ByteArrayByte(667) = StrArrayByte(684)
        ByteArrayByte(684) = StrArrayByte(685)
        ' Returned as 686 ASCII characters for the second half swap.
        Return System.Text.Encoding.ASCII.GetString(ByteArrayByte)

    End Function

    ''' <summary>
    ''' Last unscrambling step: stride 13, taking columns in the order 7, 10, 0, 3, 6, 9, 12, 2, 5,
    ''' 8, 11, 1, 4, each 3 more modulo 13. Since 686 = 13 × 52 + 10, columns 0-9 take 53 characters
    ''' and columns 10-12 take 52. Same size rule as the other two steps: input and MyLen must both
    ''' be 686.
    ''' </summary>
    Private Function SHIFTAAAAA(ByVal StrAA As String, ByVal MyLen As Int32) As String

        Dim ByteArrayByte(MyLen - 1) As Byte
        Dim StrArrayByte(MyLen - 1) As Byte

        StrArrayByte = System.Text.Encoding.ASCII.GetBytes(StrAA)
        ' Inputs 0-52: column 7, positions 7 to 683.
        ByteArrayByte(7) = StrArrayByte(0)
        ByteArrayByte(20) = StrArrayByte(1)
        ByteArrayByte(33) = StrArrayByte(2)
        ByteArrayByte(46) = StrArrayByte(3)
        ByteArrayByte(59) = StrArrayByte(4)
        ByteArrayByte(72) = StrArrayByte(5)
        ByteArrayByte(85) = StrArrayByte(6)
        ByteArrayByte(98) = StrArrayByte(7)
        ByteArrayByte(111) = StrArrayByte(8)
        ByteArrayByte(124) = StrArrayByte(9)
        ByteArrayByte(137) = StrArrayByte(10)
        ByteArrayByte(150) = StrArrayByte(11)
        ByteArrayByte(163) = StrArrayByte(12)
        ByteArrayByte(176) = StrArrayByte(13)
        ByteArrayByte(189) = StrArrayByte(14)
        ByteArrayByte(202) = StrArrayByte(15)
        ByteArrayByte(215) = StrArrayByte(16)
        ByteArrayByte(228) = StrArrayByte(17)
        ByteArrayByte(241) = StrArrayByte(18)
        ByteArrayByte(254) = StrArrayByte(19)
        ByteArrayByte(267) = StrArrayByte(20)
        ByteArrayByte(280) = StrArrayByte(21)
        ByteArrayByte(293) = StrArrayByte(22)
        ByteArrayByte(306) = StrArrayByte(23)
        ByteArrayByte(319) = StrArrayByte(24)
        ByteArrayByte(332) = StrArrayByte(25)
        ByteArrayByte(345) = StrArrayByte(26)
        ByteArrayByte(358) = StrArrayByte(27)
        ByteArrayByte(371) = StrArrayByte(28)
        ByteArrayByte(384) = StrArrayByte(29)
        ByteArrayByte(397) = StrArrayByte(30)
        ByteArrayByte(410) = StrArrayByte(31)
        ByteArrayByte(423) = StrArrayByte(32)
        ByteArrayByte(436) = StrArrayByte(33)
        ByteArrayByte(449) = StrArrayByte(34)
        ByteArrayByte(462) = StrArrayByte(35)
        ByteArrayByte(475) = StrArrayByte(36)
        ByteArrayByte(488) = StrArrayByte(37)
        ByteArrayByte(501) = StrArrayByte(38)
        ByteArrayByte(514) = StrArrayByte(39)
        ByteArrayByte(527) = StrArrayByte(40)
        ByteArrayByte(540) = StrArrayByte(41)
        ByteArrayByte(553) = StrArrayByte(42)
        ByteArrayByte(566) = StrArrayByte(43)
        ByteArrayByte(579) = StrArrayByte(44)
        ByteArrayByte(592) = StrArrayByte(45)
        ByteArrayByte(605) = StrArrayByte(46)
        ByteArrayByte(618) = StrArrayByte(47)
        ByteArrayByte(631) = StrArrayByte(48)
        ByteArrayByte(644) = StrArrayByte(49)
        ByteArrayByte(657) = StrArrayByte(50)
        ByteArrayByte(670) = StrArrayByte(51)
        ByteArrayByte(683) = StrArrayByte(52)
        ' Inputs 53-104: column 10, 52 characters, positions 10 to 673.
        ByteArrayByte(10) = StrArrayByte(53)
        ByteArrayByte(23) = StrArrayByte(54)
        ByteArrayByte(36) = StrArrayByte(55)
        ByteArrayByte(49) = StrArrayByte(56)
        ByteArrayByte(62) = StrArrayByte(57)
        ByteArrayByte(75) = StrArrayByte(58)
        ByteArrayByte(88) = StrArrayByte(59)
        ByteArrayByte(101) = StrArrayByte(60)
        ByteArrayByte(114) = StrArrayByte(61)
        ByteArrayByte(127) = StrArrayByte(62)
        ByteArrayByte(140) = StrArrayByte(63)
        ByteArrayByte(153) = StrArrayByte(64)
        ByteArrayByte(166) = StrArrayByte(65)
        ByteArrayByte(179) = StrArrayByte(66)
        ByteArrayByte(192) = StrArrayByte(67)
        ByteArrayByte(205) = StrArrayByte(68)
        ByteArrayByte(218) = StrArrayByte(69)
        ByteArrayByte(231) = StrArrayByte(70)
        ByteArrayByte(244) = StrArrayByte(71)
        ByteArrayByte(257) = StrArrayByte(72)
        ByteArrayByte(270) = StrArrayByte(73)
        ByteArrayByte(283) = StrArrayByte(74)
        ByteArrayByte(296) = StrArrayByte(75)
        ByteArrayByte(309) = StrArrayByte(76)
        ByteArrayByte(322) = StrArrayByte(77)
        ByteArrayByte(335) = StrArrayByte(78)
        ByteArrayByte(348) = StrArrayByte(79)
        ByteArrayByte(361) = StrArrayByte(80)
        ByteArrayByte(374) = StrArrayByte(81)
        ByteArrayByte(387) = StrArrayByte(82)
        ByteArrayByte(400) = StrArrayByte(83)
        ByteArrayByte(413) = StrArrayByte(84)
        ByteArrayByte(426) = StrArrayByte(85)
        ByteArrayByte(439) = StrArrayByte(86)
        ByteArrayByte(452) = StrArrayByte(87)
        ByteArrayByte(465) = StrArrayByte(88)
        ByteArrayByte(478) = StrArrayByte(89)
        ByteArrayByte(491) = StrArrayByte(90)
        ByteArrayByte(504) = StrArrayByte(91)
        ByteArrayByte(517) = StrArrayByte(92)
        ByteArrayByte(530) = StrArrayByte(93)
        ByteArrayByte(543) = StrArrayByte(94)
        ByteArrayByte(556) = StrArrayByte(95)
        ByteArrayByte(569) = StrArrayByte(96)
        ByteArrayByte(582) = StrArrayByte(97)
        ByteArrayByte(595) = StrArrayByte(98)
        ByteArrayByte(608) = StrArrayByte(99)
        ByteArrayByte(621) = StrArrayByte(100)
        ByteArrayByte(634) = StrArrayByte(101)
        ByteArrayByte(647) = StrArrayByte(102)
        ByteArrayByte(660) = StrArrayByte(103)
        ByteArrayByte(673) = StrArrayByte(104)
        ' Inputs 105-157: column 0, positions 0 to 676.
        ByteArrayByte(0) = StrArrayByte(105)
        ByteArrayByte(13) = StrArrayByte(106)
        ByteArrayByte(26) = StrArrayByte(107)
        ByteArrayByte(39) = StrArrayByte(108)
        ByteArrayByte(52) = StrArrayByte(109)
        ByteArrayByte(65) = StrArrayByte(110)
        ByteArrayByte(78) = StrArrayByte(111)
        ByteArrayByte(91) = StrArrayByte(112)
        ByteArrayByte(104) = StrArrayByte(113)
        ByteArrayByte(117) = StrArrayByte(114)
        ByteArrayByte(130) = StrArrayByte(115)
        ByteArrayByte(143) = StrArrayByte(116)
        ByteArrayByte(156) = StrArrayByte(117)
        ByteArrayByte(169) = StrArrayByte(118)
        ByteArrayByte(182) = StrArrayByte(119)
        ByteArrayByte(195) = StrArrayByte(120)
        ByteArrayByte(208) = StrArrayByte(121)
        ByteArrayByte(221) = StrArrayByte(122)
        ByteArrayByte(234) = StrArrayByte(123)
        ByteArrayByte(247) = StrArrayByte(124)
        ByteArrayByte(260) = StrArrayByte(125)
        ByteArrayByte(273) = StrArrayByte(126)
        ByteArrayByte(286) = StrArrayByte(127)
        ByteArrayByte(299) = StrArrayByte(128)
        ByteArrayByte(312) = StrArrayByte(129)
        ByteArrayByte(325) = StrArrayByte(130)
        ByteArrayByte(338) = StrArrayByte(131)
        ByteArrayByte(351) = StrArrayByte(132)
        ByteArrayByte(364) = StrArrayByte(133)
        ByteArrayByte(377) = StrArrayByte(134)
        ByteArrayByte(390) = StrArrayByte(135)
        ByteArrayByte(403) = StrArrayByte(136)
        ByteArrayByte(416) = StrArrayByte(137)
        ByteArrayByte(429) = StrArrayByte(138)
        ByteArrayByte(442) = StrArrayByte(139)
        ByteArrayByte(455) = StrArrayByte(140)
        ByteArrayByte(468) = StrArrayByte(141)
        ByteArrayByte(481) = StrArrayByte(142)
        ByteArrayByte(494) = StrArrayByte(143)
        ByteArrayByte(507) = StrArrayByte(144)
        ByteArrayByte(520) = StrArrayByte(145)
        ByteArrayByte(533) = StrArrayByte(146)
        ByteArrayByte(546) = StrArrayByte(147)
        ByteArrayByte(559) = StrArrayByte(148)
        ByteArrayByte(572) = StrArrayByte(149)
        ByteArrayByte(585) = StrArrayByte(150)
        ByteArrayByte(598) = StrArrayByte(151)
        ByteArrayByte(611) = StrArrayByte(152)
        ByteArrayByte(624) = StrArrayByte(153)
        ByteArrayByte(637) = StrArrayByte(154)
        ByteArrayByte(650) = StrArrayByte(155)
        ByteArrayByte(663) = StrArrayByte(156)
        ByteArrayByte(676) = StrArrayByte(157)
        ' Inputs 158-210: column 3, positions 3 to 679.
        ByteArrayByte(3) = StrArrayByte(158)
        ByteArrayByte(16) = StrArrayByte(159)
        ByteArrayByte(29) = StrArrayByte(160)
        ByteArrayByte(42) = StrArrayByte(161)
        ByteArrayByte(55) = StrArrayByte(162)
        ByteArrayByte(68) = StrArrayByte(163)
        ByteArrayByte(81) = StrArrayByte(164)
        ByteArrayByte(94) = StrArrayByte(165)
        ByteArrayByte(107) = StrArrayByte(166)
        ByteArrayByte(120) = StrArrayByte(167)
        ByteArrayByte(133) = StrArrayByte(168)
        ByteArrayByte(146) = StrArrayByte(169)
        ByteArrayByte(159) = StrArrayByte(170)
        ByteArrayByte(172) = StrArrayByte(171)
        ByteArrayByte(185) = StrArrayByte(172)
        ByteArrayByte(198) = StrArrayByte(173)
        ByteArrayByte(211) = StrArrayByte(174)
        ByteArrayByte(224) = StrArrayByte(175)
        ByteArrayByte(237) = StrArrayByte(176)
        ByteArrayByte(250) = StrArrayByte(177)
        ByteArrayByte(263) = StrArrayByte(178)
        ByteArrayByte(276) = StrArrayByte(179)
        ByteArrayByte(289) = StrArrayByte(180)
        ByteArrayByte(302) = StrArrayByte(181)
        ByteArrayByte(315) = StrArrayByte(182)
        ByteArrayByte(328) = StrArrayByte(183)
        ByteArrayByte(341) = StrArrayByte(184)
        ByteArrayByte(354) = StrArrayByte(185)
        ByteArrayByte(367) = StrArrayByte(186)
        ByteArrayByte(380) = StrArrayByte(187)
        ByteArrayByte(393) = StrArrayByte(188)
        ByteArrayByte(406) = StrArrayByte(189)
        ByteArrayByte(419) = StrArrayByte(190)
        ByteArrayByte(432) = StrArrayByte(191)
        ByteArrayByte(445) = StrArrayByte(192)
        ByteArrayByte(458) = StrArrayByte(193)
        ByteArrayByte(471) = StrArrayByte(194)
        ByteArrayByte(484) = StrArrayByte(195)
        ByteArrayByte(497) = StrArrayByte(196)
        ByteArrayByte(510) = StrArrayByte(197)
        ByteArrayByte(523) = StrArrayByte(198)
        ByteArrayByte(536) = StrArrayByte(199)
        ByteArrayByte(549) = StrArrayByte(200)
        ByteArrayByte(562) = StrArrayByte(201)
        ByteArrayByte(575) = StrArrayByte(202)
        ByteArrayByte(588) = StrArrayByte(203)
        ByteArrayByte(601) = StrArrayByte(204)
        ByteArrayByte(614) = StrArrayByte(205)
        ByteArrayByte(627) = StrArrayByte(206)
        ByteArrayByte(640) = StrArrayByte(207)
        ByteArrayByte(653) = StrArrayByte(208)
        ByteArrayByte(666) = StrArrayByte(209)
        ByteArrayByte(679) = StrArrayByte(210)
        ' Inputs 211-263: column 6, positions 6 to 682.
        ByteArrayByte(6) = StrArrayByte(211)
        ByteArrayByte(19) = StrArrayByte(212)
        ByteArrayByte(32) = StrArrayByte(213)
        ByteArrayByte(45) = StrArrayByte(214)
        ByteArrayByte(58) = StrArrayByte(215)
        ByteArrayByte(71) = StrArrayByte(216)
        ByteArrayByte(84) = StrArrayByte(217)
        ByteArrayByte(97) = StrArrayByte(218)
        ByteArrayByte(110) = StrArrayByte(219)
        ByteArrayByte(123) = StrArrayByte(220)
        ByteArrayByte(136) = StrArrayByte(221)
        ByteArrayByte(149) = StrArrayByte(222)
        ByteArrayByte(162) = StrArrayByte(223)
        ByteArrayByte(175) = StrArrayByte(224)
        ByteArrayByte(188) = StrArrayByte(225)
        ByteArrayByte(201) = StrArrayByte(226)
        ByteArrayByte(214) = StrArrayByte(227)
        ByteArrayByte(227) = StrArrayByte(228)
        ByteArrayByte(240) = StrArrayByte(229)
        ByteArrayByte(253) = StrArrayByte(230)
        ByteArrayByte(266) = StrArrayByte(231)
        ByteArrayByte(279) = StrArrayByte(232)
        ByteArrayByte(292) = StrArrayByte(233)
        ByteArrayByte(305) = StrArrayByte(234)
        ByteArrayByte(318) = StrArrayByte(235)
        ByteArrayByte(331) = StrArrayByte(236)
        ByteArrayByte(344) = StrArrayByte(237)
        ByteArrayByte(357) = StrArrayByte(238)
        ByteArrayByte(370) = StrArrayByte(239)
        ByteArrayByte(383) = StrArrayByte(240)
        ByteArrayByte(396) = StrArrayByte(241)
        ByteArrayByte(409) = StrArrayByte(242)
        ByteArrayByte(422) = StrArrayByte(243)
        ByteArrayByte(435) = StrArrayByte(244)
        ByteArrayByte(448) = StrArrayByte(245)
        ByteArrayByte(461) = StrArrayByte(246)
        ByteArrayByte(474) = StrArrayByte(247)
        ByteArrayByte(487) = StrArrayByte(248)
        ByteArrayByte(500) = StrArrayByte(249)
        ByteArrayByte(513) = StrArrayByte(250)
        ByteArrayByte(526) = StrArrayByte(251)
        ByteArrayByte(539) = StrArrayByte(252)
        ByteArrayByte(552) = StrArrayByte(253)
        ByteArrayByte(565) = StrArrayByte(254)
        ByteArrayByte(578) = StrArrayByte(255)
        ByteArrayByte(591) = StrArrayByte(256)
        ByteArrayByte(604) = StrArrayByte(257)
        ByteArrayByte(617) = StrArrayByte(258)
        ByteArrayByte(630) = StrArrayByte(259)
        ByteArrayByte(643) = StrArrayByte(260)
        ByteArrayByte(656) = StrArrayByte(261)
        ByteArrayByte(669) = StrArrayByte(262)
        ByteArrayByte(682) = StrArrayByte(263)
        ' Inputs 264-316: column 9, positions 9 to 685.
        ByteArrayByte(9) = StrArrayByte(264)
        ByteArrayByte(22) = StrArrayByte(265)
        ByteArrayByte(35) = StrArrayByte(266)
        ByteArrayByte(48) = StrArrayByte(267)
        ByteArrayByte(61) = StrArrayByte(268)
        ByteArrayByte(74) = StrArrayByte(269)
        ByteArrayByte(87) = StrArrayByte(270)
        ByteArrayByte(100) = StrArrayByte(271)
        ByteArrayByte(113) = StrArrayByte(272)
        ByteArrayByte(126) = StrArrayByte(273)
        ByteArrayByte(139) = StrArrayByte(274)
        ByteArrayByte(152) = StrArrayByte(275)
        ByteArrayByte(165) = StrArrayByte(276)
        ByteArrayByte(178) = StrArrayByte(277)
        ByteArrayByte(191) = StrArrayByte(278)
        ByteArrayByte(204) = StrArrayByte(279)
        ByteArrayByte(217) = StrArrayByte(280)
        ByteArrayByte(230) = StrArrayByte(281)
        ByteArrayByte(243) = StrArrayByte(282)
        ByteArrayByte(256) = StrArrayByte(283)
        ByteArrayByte(269) = StrArrayByte(284)
        ByteArrayByte(282) = StrArrayByte(285)
        ByteArrayByte(295) = StrArrayByte(286)
        ByteArrayByte(308) = StrArrayByte(287)
        ByteArrayByte(321) = StrArrayByte(288)
        ByteArrayByte(334) = StrArrayByte(289)
        ByteArrayByte(347) = StrArrayByte(290)
        ByteArrayByte(360) = StrArrayByte(291)
        ByteArrayByte(373) = StrArrayByte(292)
        ByteArrayByte(386) = StrArrayByte(293)
        ByteArrayByte(399) = StrArrayByte(294)
        ByteArrayByte(412) = StrArrayByte(295)
        ByteArrayByte(425) = StrArrayByte(296)
        ByteArrayByte(438) = StrArrayByte(297)
        ByteArrayByte(451) = StrArrayByte(298)
        ByteArrayByte(464) = StrArrayByte(299)
        ByteArrayByte(477) = StrArrayByte(300)
        ByteArrayByte(490) = StrArrayByte(301)
        ByteArrayByte(503) = StrArrayByte(302)
        ByteArrayByte(516) = StrArrayByte(303)
        ByteArrayByte(529) = StrArrayByte(304)
        ByteArrayByte(542) = StrArrayByte(305)
        ByteArrayByte(555) = StrArrayByte(306)
        ByteArrayByte(568) = StrArrayByte(307)
        ByteArrayByte(581) = StrArrayByte(308)
        ByteArrayByte(594) = StrArrayByte(309)
        ByteArrayByte(607) = StrArrayByte(310)
        ByteArrayByte(620) = StrArrayByte(311)
        ByteArrayByte(633) = StrArrayByte(312)
        ByteArrayByte(646) = StrArrayByte(313)
        ByteArrayByte(659) = StrArrayByte(314)
        ByteArrayByte(672) = StrArrayByte(315)
        ByteArrayByte(685) = StrArrayByte(316)
        ' Inputs 317-368: column 12, 52 characters, positions 12 to 675.
        ByteArrayByte(12) = StrArrayByte(317)
        ByteArrayByte(25) = StrArrayByte(318)
        ByteArrayByte(38) = StrArrayByte(319)
        ByteArrayByte(51) = StrArrayByte(320)
        ByteArrayByte(64) = StrArrayByte(321)
        ByteArrayByte(77) = StrArrayByte(322)
        ByteArrayByte(90) = StrArrayByte(323)
        ByteArrayByte(103) = StrArrayByte(324)
        ByteArrayByte(116) = StrArrayByte(325)
        ByteArrayByte(129) = StrArrayByte(326)
        ByteArrayByte(142) = StrArrayByte(327)
        ByteArrayByte(155) = StrArrayByte(328)
        ByteArrayByte(168) = StrArrayByte(329)
        ByteArrayByte(181) = StrArrayByte(330)
        ByteArrayByte(194) = StrArrayByte(331)
        ByteArrayByte(207) = StrArrayByte(332)
        ByteArrayByte(220) = StrArrayByte(333)
        ByteArrayByte(233) = StrArrayByte(334)
        ByteArrayByte(246) = StrArrayByte(335)
        ByteArrayByte(259) = StrArrayByte(336)
        ByteArrayByte(272) = StrArrayByte(337)
        ByteArrayByte(285) = StrArrayByte(338)
        ByteArrayByte(298) = StrArrayByte(339)
        ByteArrayByte(311) = StrArrayByte(340)
        ByteArrayByte(324) = StrArrayByte(341)
        ByteArrayByte(337) = StrArrayByte(342)
        ByteArrayByte(350) = StrArrayByte(343)
        ByteArrayByte(363) = StrArrayByte(344)
        ByteArrayByte(376) = StrArrayByte(345)
        ByteArrayByte(389) = StrArrayByte(346)
        ByteArrayByte(402) = StrArrayByte(347)
        ByteArrayByte(415) = StrArrayByte(348)
        ByteArrayByte(428) = StrArrayByte(349)
        ByteArrayByte(441) = StrArrayByte(350)
        ByteArrayByte(454) = StrArrayByte(351)
        ByteArrayByte(467) = StrArrayByte(352)
        ByteArrayByte(480) = StrArrayByte(353)
        ByteArrayByte(493) = StrArrayByte(354)
        ByteArrayByte(506) = StrArrayByte(355)
        ByteArrayByte(519) = StrArrayByte(356)
        ByteArrayByte(532) = StrArrayByte(357)
        ByteArrayByte(545) = StrArrayByte(358)
        ByteArrayByte(558) = StrArrayByte(359)
        ByteArrayByte(571) = StrArrayByte(360)
        ByteArrayByte(584) = StrArrayByte(361)
        ByteArrayByte(597) = StrArrayByte(362)
        ByteArrayByte(610) = StrArrayByte(363)
        ByteArrayByte(623) = StrArrayByte(364)
        ByteArrayByte(636) = StrArrayByte(365)
        ByteArrayByte(649) = StrArrayByte(366)
        ByteArrayByte(662) = StrArrayByte(367)
        ByteArrayByte(675) = StrArrayByte(368)
        ' Inputs 369-421: column 2, positions 2 to 678.
        ByteArrayByte(2) = StrArrayByte(369)
        ByteArrayByte(15) = StrArrayByte(370)
        ByteArrayByte(28) = StrArrayByte(371)
        ByteArrayByte(41) = StrArrayByte(372)
        ByteArrayByte(54) = StrArrayByte(373)
        ByteArrayByte(67) = StrArrayByte(374)
        ByteArrayByte(80) = StrArrayByte(375)
        ByteArrayByte(93) = StrArrayByte(376)
        ByteArrayByte(106) = StrArrayByte(377)
        ByteArrayByte(119) = StrArrayByte(378)
        ByteArrayByte(132) = StrArrayByte(379)
        ByteArrayByte(145) = StrArrayByte(380)
        ByteArrayByte(158) = StrArrayByte(381)
        ByteArrayByte(171) = StrArrayByte(382)
        ByteArrayByte(184) = StrArrayByte(383)
        ByteArrayByte(197) = StrArrayByte(384)
        ByteArrayByte(210) = StrArrayByte(385)
        ByteArrayByte(223) = StrArrayByte(386)
        ByteArrayByte(236) = StrArrayByte(387)
        ByteArrayByte(249) = StrArrayByte(388)
        ByteArrayByte(262) = StrArrayByte(389)
        ByteArrayByte(275) = StrArrayByte(390)
        ByteArrayByte(288) = StrArrayByte(391)
        ByteArrayByte(301) = StrArrayByte(392)
        ByteArrayByte(314) = StrArrayByte(393)
        ByteArrayByte(327) = StrArrayByte(394)
        ByteArrayByte(340) = StrArrayByte(395)
        ByteArrayByte(353) = StrArrayByte(396)
        ByteArrayByte(366) = StrArrayByte(397)
        ByteArrayByte(379) = StrArrayByte(398)
        ByteArrayByte(392) = StrArrayByte(399)
        ByteArrayByte(405) = StrArrayByte(400)
        ByteArrayByte(418) = StrArrayByte(401)
        ByteArrayByte(431) = StrArrayByte(402)
        ByteArrayByte(444) = StrArrayByte(403)
        ByteArrayByte(457) = StrArrayByte(404)
        ByteArrayByte(470) = StrArrayByte(405)
        ByteArrayByte(483) = StrArrayByte(406)
        ByteArrayByte(496) = StrArrayByte(407)
        ByteArrayByte(509) = StrArrayByte(408)
        ByteArrayByte(522) = StrArrayByte(409)
        ByteArrayByte(535) = StrArrayByte(410)
        ByteArrayByte(548) = StrArrayByte(411)
        ByteArrayByte(561) = StrArrayByte(412)
        ByteArrayByte(574) = StrArrayByte(413)
        ByteArrayByte(587) = StrArrayByte(414)
        ByteArrayByte(600) = StrArrayByte(415)
        ByteArrayByte(613) = StrArrayByte(416)
        ByteArrayByte(626) = StrArrayByte(417)
        ByteArrayByte(639) = StrArrayByte(418)
        ByteArrayByte(652) = StrArrayByte(419)
        ByteArrayByte(665) = StrArrayByte(420)
        ByteArrayByte(678) = StrArrayByte(421)
        ' Inputs 422-474: column 5, positions 5 to 681.
        ByteArrayByte(5) = StrArrayByte(422)
        ByteArrayByte(18) = StrArrayByte(423)
        ByteArrayByte(31) = StrArrayByte(424)
        ByteArrayByte(44) = StrArrayByte(425)
        ByteArrayByte(57) = StrArrayByte(426)
        ByteArrayByte(70) = StrArrayByte(427)
        ByteArrayByte(83) = StrArrayByte(428)
        ByteArrayByte(96) = StrArrayByte(429)
        ByteArrayByte(109) = StrArrayByte(430)
        ByteArrayByte(122) = StrArrayByte(431)
        ByteArrayByte(135) = StrArrayByte(432)
        ByteArrayByte(148) = StrArrayByte(433)
        ByteArrayByte(161) = StrArrayByte(434)
        ByteArrayByte(174) = StrArrayByte(435)
        ByteArrayByte(187) = StrArrayByte(436)
        ByteArrayByte(200) = StrArrayByte(437)
        ByteArrayByte(213) = StrArrayByte(438)
        ByteArrayByte(226) = StrArrayByte(439)
        ByteArrayByte(239) = StrArrayByte(440)
        ByteArrayByte(252) = StrArrayByte(441)
        ByteArrayByte(265) = StrArrayByte(442)
        ByteArrayByte(278) = StrArrayByte(443)
        ByteArrayByte(291) = StrArrayByte(444)
        ByteArrayByte(304) = StrArrayByte(445)
        ByteArrayByte(317) = StrArrayByte(446)
        ByteArrayByte(330) = StrArrayByte(447)
        ByteArrayByte(343) = StrArrayByte(448)
        ByteArrayByte(356) = StrArrayByte(449)
        ByteArrayByte(369) = StrArrayByte(450)
        ByteArrayByte(382) = StrArrayByte(451)
        ByteArrayByte(395) = StrArrayByte(452)
        ByteArrayByte(408) = StrArrayByte(453)
        ByteArrayByte(421) = StrArrayByte(454)
        ByteArrayByte(434) = StrArrayByte(455)
        ByteArrayByte(447) = StrArrayByte(456)
        ByteArrayByte(460) = StrArrayByte(457)
        ByteArrayByte(473) = StrArrayByte(458)
        ByteArrayByte(486) = StrArrayByte(459)
        ByteArrayByte(499) = StrArrayByte(460)
        ByteArrayByte(512) = StrArrayByte(461)
        ByteArrayByte(525) = StrArrayByte(462)
        ByteArrayByte(538) = StrArrayByte(463)
        ByteArrayByte(551) = StrArrayByte(464)
        ByteArrayByte(564) = StrArrayByte(465)
        ByteArrayByte(577) = StrArrayByte(466)
        ByteArrayByte(590) = StrArrayByte(467)
        ByteArrayByte(603) = StrArrayByte(468)
        ByteArrayByte(616) = StrArrayByte(469)
        ByteArrayByte(629) = StrArrayByte(470)
        ByteArrayByte(642) = StrArrayByte(471)
        ByteArrayByte(655) = StrArrayByte(472)
        ByteArrayByte(668) = StrArrayByte(473)
        ByteArrayByte(681) = StrArrayByte(474)
        ' Inputs 475-527: column 8, positions 8 to 684.
        ByteArrayByte(8) = StrArrayByte(475)
        ByteArrayByte(21) = StrArrayByte(476)
        ByteArrayByte(34) = StrArrayByte(477)
        ByteArrayByte(47) = StrArrayByte(478)
        ByteArrayByte(60) = StrArrayByte(479)
        ByteArrayByte(73) = StrArrayByte(480)
        ByteArrayByte(86) = StrArrayByte(481)
        ByteArrayByte(99) = StrArrayByte(482)
        ByteArrayByte(112) = StrArrayByte(483)
        ByteArrayByte(125) = StrArrayByte(484)
        ByteArrayByte(138) = StrArrayByte(485)
        ByteArrayByte(151) = StrArrayByte(486)
        ByteArrayByte(164) = StrArrayByte(487)
        ByteArrayByte(177) = StrArrayByte(488)
        ByteArrayByte(190) = StrArrayByte(489)
        ByteArrayByte(203) = StrArrayByte(490)
        ByteArrayByte(216) = StrArrayByte(491)
        ByteArrayByte(229) = StrArrayByte(492)
        ByteArrayByte(242) = StrArrayByte(493)
        ByteArrayByte(255) = StrArrayByte(494)
        ByteArrayByte(268) = StrArrayByte(495)
        ByteArrayByte(281) = StrArrayByte(496)
        ByteArrayByte(294) = StrArrayByte(497)
        ByteArrayByte(307) = StrArrayByte(498)
        ByteArrayByte(320) = StrArrayByte(499)
        ByteArrayByte(333) = StrArrayByte(500)
        ByteArrayByte(346) = StrArrayByte(501)
        ByteArrayByte(359) = StrArrayByte(502)
        ByteArrayByte(372) = StrArrayByte(503)
        ByteArrayByte(385) = StrArrayByte(504)
        ByteArrayByte(398) = StrArrayByte(505)
        ByteArrayByte(411) = StrArrayByte(506)
        ByteArrayByte(424) = StrArrayByte(507)
        ByteArrayByte(437) = StrArrayByte(508)
        ByteArrayByte(450) = StrArrayByte(509)
        ByteArrayByte(463) = StrArrayByte(510)
        ByteArrayByte(476) = StrArrayByte(511)
        ByteArrayByte(489) = StrArrayByte(512)
        ByteArrayByte(502) = StrArrayByte(513)
        ByteArrayByte(515) = StrArrayByte(514)
        ByteArrayByte(528) = StrArrayByte(515)
        ByteArrayByte(541) = StrArrayByte(516)
        ByteArrayByte(554) = StrArrayByte(517)
        ByteArrayByte(567) = StrArrayByte(518)
        ByteArrayByte(580) = StrArrayByte(519)
        ByteArrayByte(593) = StrArrayByte(520)
        ByteArrayByte(606) = StrArrayByte(521)
        ByteArrayByte(619) = StrArrayByte(522)
        ByteArrayByte(632) = StrArrayByte(523)
        ByteArrayByte(645) = StrArrayByte(524)
        ByteArrayByte(658) = StrArrayByte(525)
        ByteArrayByte(671) = StrArrayByte(526)
        ByteArrayByte(684) = StrArrayByte(527)
        ' Inputs 528-579: column 11, 52 characters, positions 11 to 674.
        ByteArrayByte(11) = StrArrayByte(528)
        ByteArrayByte(24) = StrArrayByte(529)
        ByteArrayByte(37) = StrArrayByte(530)
        ByteArrayByte(50) = StrArrayByte(531)
        ByteArrayByte(63) = StrArrayByte(532)
        ByteArrayByte(76) = StrArrayByte(533)
        ByteArrayByte(89) = StrArrayByte(534)
        ByteArrayByte(102) = StrArrayByte(535)
        ByteArrayByte(115) = StrArrayByte(536)
        ByteArrayByte(128) = StrArrayByte(537)
        ByteArrayByte(141) = StrArrayByte(538)
        ByteArrayByte(154) = StrArrayByte(539)
        ByteArrayByte(167) = StrArrayByte(540)
        ByteArrayByte(180) = StrArrayByte(541)
        ByteArrayByte(193) = StrArrayByte(542)
        ByteArrayByte(206) = StrArrayByte(543)
        ByteArrayByte(219) = StrArrayByte(544)
        ByteArrayByte(232) = StrArrayByte(545)
        ByteArrayByte(245) = StrArrayByte(546)
        ByteArrayByte(258) = StrArrayByte(547)
        ByteArrayByte(271) = StrArrayByte(548)
        ByteArrayByte(284) = StrArrayByte(549)
        ByteArrayByte(297) = StrArrayByte(550)
        ByteArrayByte(310) = StrArrayByte(551)
        ByteArrayByte(323) = StrArrayByte(552)
        ByteArrayByte(336) = StrArrayByte(553)
        ByteArrayByte(349) = StrArrayByte(554)
        ByteArrayByte(362) = StrArrayByte(555)
        ByteArrayByte(375) = StrArrayByte(556)
        ByteArrayByte(388) = StrArrayByte(557)
        ByteArrayByte(401) = StrArrayByte(558)
        ByteArrayByte(414) = StrArrayByte(559)
        ByteArrayByte(427) = StrArrayByte(560)
        ByteArrayByte(440) = StrArrayByte(561)
        ByteArrayByte(453) = StrArrayByte(562)
        ByteArrayByte(466) = StrArrayByte(563)
        ByteArrayByte(479) = StrArrayByte(564)
        ByteArrayByte(492) = StrArrayByte(565)
        ByteArrayByte(505) = StrArrayByte(566)
        ByteArrayByte(518) = StrArrayByte(567)
        ByteArrayByte(531) = StrArrayByte(568)
        ByteArrayByte(544) = StrArrayByte(569)
        ByteArrayByte(557) = StrArrayByte(570)
        ByteArrayByte(570) = StrArrayByte(571)
        ByteArrayByte(583) = StrArrayByte(572)
        ByteArrayByte(596) = StrArrayByte(573)
        ByteArrayByte(609) = StrArrayByte(574)
        ByteArrayByte(622) = StrArrayByte(575)
        ByteArrayByte(635) = StrArrayByte(576)
        ByteArrayByte(648) = StrArrayByte(577)
        ByteArrayByte(661) = StrArrayByte(578)
        ByteArrayByte(674) = StrArrayByte(579)
        ' Inputs 580-632: column 1, positions 1 to 677.
        ByteArrayByte(1) = StrArrayByte(580)
        ByteArrayByte(14) = StrArrayByte(581)
        ByteArrayByte(27) = StrArrayByte(582)
        ByteArrayByte(40) = StrArrayByte(583)
        ByteArrayByte(53) = StrArrayByte(584)
        ByteArrayByte(66) = StrArrayByte(585)
        ByteArrayByte(79) = StrArrayByte(586)
        ByteArrayByte(92) = StrArrayByte(587)
        ByteArrayByte(105) = StrArrayByte(588)
        ByteArrayByte(118) = StrArrayByte(589)
        ByteArrayByte(131) = StrArrayByte(590)
        ByteArrayByte(144) = StrArrayByte(591)
        ByteArrayByte(157) = StrArrayByte(592)
        ByteArrayByte(170) = StrArrayByte(593)
        ByteArrayByte(183) = StrArrayByte(594)
        ByteArrayByte(196) = StrArrayByte(595)
        ByteArrayByte(209) = StrArrayByte(596)
        ByteArrayByte(222) = StrArrayByte(597)
        ByteArrayByte(235) = StrArrayByte(598)
        ByteArrayByte(248) = StrArrayByte(599)
        ByteArrayByte(261) = StrArrayByte(600)
        ByteArrayByte(274) = StrArrayByte(601)
        ByteArrayByte(287) = StrArrayByte(602)
        ByteArrayByte(300) = StrArrayByte(603)
        ByteArrayByte(313) = StrArrayByte(604)
        ByteArrayByte(326) = StrArrayByte(605)
        ByteArrayByte(339) = StrArrayByte(606)
        ByteArrayByte(352) = StrArrayByte(607)
        ByteArrayByte(365) = StrArrayByte(608)
        ByteArrayByte(378) = StrArrayByte(609)
        ByteArrayByte(391) = StrArrayByte(610)
        ByteArrayByte(404) = StrArrayByte(611)
        ByteArrayByte(417) = StrArrayByte(612)
        ByteArrayByte(430) = StrArrayByte(613)
        ByteArrayByte(443) = StrArrayByte(614)
        ByteArrayByte(456) = StrArrayByte(615)
        ByteArrayByte(469) = StrArrayByte(616)
        ByteArrayByte(482) = StrArrayByte(617)
        ByteArrayByte(495) = StrArrayByte(618)
        ByteArrayByte(508) = StrArrayByte(619)
        ByteArrayByte(521) = StrArrayByte(620)
        ByteArrayByte(534) = StrArrayByte(621)
        ByteArrayByte(547) = StrArrayByte(622)
        ByteArrayByte(560) = StrArrayByte(623)
        ByteArrayByte(573) = StrArrayByte(624)
        ByteArrayByte(586) = StrArrayByte(625)
        ByteArrayByte(599) = StrArrayByte(626)
        ByteArrayByte(612) = StrArrayByte(627)
        ByteArrayByte(625) = StrArrayByte(628)
        ByteArrayByte(638) = StrArrayByte(629)
        ByteArrayByte(651) = StrArrayByte(630)
        ByteArrayByte(664) = StrArrayByte(631)
        ByteArrayByte(677) = StrArrayByte(632)
        ' Inputs 633-685: column 4, positions 4 to 680, completing all 13 columns.
        ByteArrayByte(4) = StrArrayByte(633)
        ByteArrayByte(17) = StrArrayByte(634)
        ByteArrayByte(30) = StrArrayByte(635)
        ByteArrayByte(43) = StrArrayByte(636)
        ByteArrayByte(56) = StrArrayByte(637)
        ByteArrayByte(69) = StrArrayByte(638)
        ByteArrayByte(82) = StrArrayByte(639)
        ByteArrayByte(95) = StrArrayByte(640)
        ByteArrayByte(108) = StrArrayByte(641)
        ByteArrayByte(121) = StrArrayByte(642)
        ByteArrayByte(134) = StrArrayByte(643)
        ByteArrayByte(147) = StrArrayByte(644)
        ByteArrayByte(160) = StrArrayByte(645)
        ByteArrayByte(173) = StrArrayByte(646)
        ByteArrayByte(186) = StrArrayByte(647)
        ByteArrayByte(199) = StrArrayByte(648)
        ByteArrayByte(212) = StrArrayByte(649)
        ByteArrayByte(225) = StrArrayByte(650)
        ByteArrayByte(238) = StrArrayByte(651)
        ByteArrayByte(251) = StrArrayByte(652)
        ByteArrayByte(264) = StrArrayByte(653)
        ByteArrayByte(277) = StrArrayByte(654)
        ByteArrayByte(290) = StrArrayByte(655)
        ByteArrayByte(303) = StrArrayByte(656)
        ByteArrayByte(316) = StrArrayByte(657)
        ByteArrayByte(329) = StrArrayByte(658)
        ByteArrayByte(342) = StrArrayByte(659)
        ByteArrayByte(355) = StrArrayByte(660)
        ByteArrayByte(368) = StrArrayByte(661)
        ByteArrayByte(381) = StrArrayByte(662)
        ByteArrayByte(394) = StrArrayByte(663)
        ByteArrayByte(407) = StrArrayByte(664)
        ByteArrayByte(420) = StrArrayByte(665)
        ByteArrayByte(433) = StrArrayByte(666)
        ByteArrayByte(446) = StrArrayByte(667)
        ByteArrayByte(459) = StrArrayByte(668)
        ByteArrayByte(472) = StrArrayByte(669)
        ByteArrayByte(485) = StrArrayByte(670)
        ByteArrayByte(498) = StrArrayByte(671)
        ByteArrayByte(511) = StrArrayByte(672)
        ByteArrayByte(524) = StrArrayByte(673)
        ByteArrayByte(537) = StrArrayByte(674)
        ByteArrayByte(550) = StrArrayByte(675)
        ByteArrayByte(563) = StrArrayByte(676)
        ByteArrayByte(576) = StrArrayByte(677)
        ByteArrayByte(589) = StrArrayByte(678)
        ByteArrayByte(602) = StrArrayByte(679)
        ByteArrayByte(615) = StrArrayByte(680)
        ByteArrayByte(628) = StrArrayByte(681)
        ByteArrayByte(641) = StrArrayByte(682)
        ByteArrayByte(654) = StrArrayByte(683)
        ByteArrayByte(667) = StrArrayByte(684)
        ByteArrayByte(680) = StrArrayByte(685)
        ' The result becomes the tail of the key XML after Identifier's 229-character prefix is
        ' joined on in DocumentCompleted.
        Return System.Text.Encoding.ASCII.GetString(ByteArrayByte)

    End Function

End Class
