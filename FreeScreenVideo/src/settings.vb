' Holds the program's capture and encoding options as module-wide fields, fills them with built-in
' defaults, and moves them to and from the "Settings" section through the ini helper. LoadSettings
' first calls SetDefault, then lets each non-empty value returned by ini.LireINI override one
' field, so a missing or blank key keeps its default. SaveSettings writes every field back with
' ini.EcrireINI under the same key names, storing Booleans as "1" or "0". Other code reads and
' changes these fields directly, so a new option needs a field, a default, a load block and a save
' line, all using one key name.
Imports FreeScreenVideo.language
Module settings
    ''' <summary>
    ''' Starts False and is left alone by the three methods below, so resetting to defaults does not
    ''' change it.
    ''' </summary>
    Public configSettingsOpened As Boolean = False

    ''' <summary>
    ''' Most options are kept as strings even when they hold numbers, in the same form they are
    ''' passed to the ini calls; only WMVAdvanceIndex and the Boolean flags are typed.
    ''' </summary>
    Public FLVVideoSize As String
    Public FLVVideoBitrate As String
    Public FLVAudioBitrate As String
    Public FLVAudioSampleRate As String
    Public FLVAudioChannel As String
    Public SWFVideoSize As String
    Public SWFVideoBitrate As String
    Public SWFAudioBitrate As String
    Public SWFAudioSampleRate As String
    Public SWFAudioChannel As String
    Public AviAudioCodec As String
    Public AviVideoCodec As String
    Public WMVDefault As String
    Public WMVAdvance As String
    Public mFormat As String
    Public mFPS As String
    Public WmvChoice As String
    Public CaptureAudio As String
    Public mDevice As String
    Public mAudioPin As String
    Public mAudioVolume As String
    Public ModeCapture As String
    Public MouseMode As String
    Public WMVAdvanceIndex As Integer
    Public mballon As Boolean
    Public mInitDir As String
    Public bDrawLeftClick As Boolean
    Public bDrawLeftDblClick As Boolean
    Public bDrawRightClick As Boolean
    Public bDrawRightDblClick As Boolean
    Public bDrawMiddleClick As Boolean
    Public bDrawMiddleScrollUp As Boolean
    Public bDrawMiddleScrollDown As Boolean
    Public mOpacity As String

    ''' <summary>
    ''' Assigns a fixed value to every option field except configSettingsOpened, so calling it on
    ''' its own resets them all. LoadSettings relies on it to supply the fallback for any key that
    ''' is absent or blank.
    ''' </summary>
    Public Sub SetDefault()
        FLVVideoSize = "1280 x 720"
        FLVVideoBitrate = "1500"
        FLVAudioBitrate = "128"
        FLVAudioSampleRate = "44100"
        FLVAudioChannel = "Stéréo"
        SWFVideoSize = "560 x 304"
        SWFVideoBitrate = "712"
        SWFAudioBitrate = "128"
        SWFAudioSampleRate = "44100"
        SWFAudioChannel = "Stéréo"
        mFormat = "FLV"
        ' mFPS is a String, so the Integer 15 is converted implicitly and stored as "15".
        mFPS = 15
        AviVideoCodec = "Microsoft MPEG-4 Video Codec V2"
        AviAudioCodec = "PCM"
        WMVDefault = "Windows Media 8 High Quality based VBR for Broadband"
        WMVAdvance = "Window Media Video/Audio 9 for 1024x768"
        ' Set separately from WMVAdvance. Nothing here keeps the index and the name in step, and
        ' each is saved under its own key.
        WMVAdvanceIndex = 3
        WmvChoice = "2"
        CaptureAudio = "0"
        ' An empty default survives a load unchanged, because LoadSettings ignores blank values.
        mDevice = ""
        mAudioPin = ""
        mAudioVolume = "10"
        ModeCapture = "1"
        MouseMode = "1"
        mballon = True
        mInitDir = ""
        bDrawLeftClick = False
        bDrawLeftDblClick = False
        bDrawRightClick = False
        bDrawRightDblClick = False
        bDrawMiddleClick = False
        bDrawMiddleScrollUp = False
        bDrawMiddleScrollDown = False
        mOpacity = "80"
    End Sub

    ''' <summary>
    ''' Resets to defaults, then overlays stored values one key at a time. The order of the blocks
    ''' only matters around the two codec checks, which must come after their keys are applied.
    ''' </summary>
    Public Sub LoadSettings()
        SetDefault()

        Dim mVal As String
        mVal = ini.LireINI("Settings", "FPS")
        ' An empty result means "not set", so the default stays and a blank entry can never clear
        ' a field. For example, if FPS holds "25" then mFPS becomes "25"; if it is blank, mFPS
        ' stays "15".
        If mVal <> "" Then
            mFPS = mVal
        End If

        'Flash.
        mVal = ini.LireINI("Settings", "FLVVideoSize")
        If mVal <> "" Then
            FLVVideoSize = mVal
        End If
        mVal = ini.LireINI("Settings", "FLVVideoBitrate")
        If mVal <> "" Then
            FLVVideoBitrate = mVal
        End If

        mVal = ini.LireINI("Settings", "FLVAudioBitrate")
        If mVal <> "" Then
            FLVAudioBitrate = mVal
        End If
        mVal = ini.LireINI("Settings", "FLVAudioSampleRate")
        If mVal <> "" Then
            FLVAudioSampleRate = mVal
        End If
        mVal = ini.LireINI("Settings", "FLVAudioChannel")
        If mVal <> "" Then
            FLVAudioChannel = mVal
        End If

        'SWF.
        mVal = ini.LireINI("Settings", "SWFVideoSize")
        If mVal <> "" Then
            SWFVideoSize = mVal
        End If
        mVal = ini.LireINI("Settings", "SWFVideoBitrate")
        If mVal <> "" Then
            SWFVideoBitrate = mVal
        End If

        mVal = ini.LireINI("Settings", "SWFAudioBitrate")
        If mVal <> "" Then
            SWFAudioBitrate = mVal
        End If
        mVal = ini.LireINI("Settings", "SWFAudioSampleRate")
        If mVal <> "" Then
            SWFAudioSampleRate = mVal
        End If
        mVal = ini.LireINI("Settings", "SWFAudioChannel")
        If mVal <> "" Then
            SWFAudioChannel = mVal
        End If

        mVal = ini.LireINI("Settings", "AviAudioCodec")
        If mVal <> "" Then
            AviAudioCodec = mVal
        End If
        ' The check runs after the stored codec name has been applied, so the current name is the
        ' one being tested, whether it was loaded or is the default. When the check returns False,
        ' the name is replaced by entry 52 of Langue.
        If functions.checkAudioCodecExists = False Then
            AviAudioCodec = Langue(52)
        End If

        mVal = ini.LireINI("Settings", "AviVideoCodec")
        If mVal <> "" Then
            AviVideoCodec = mVal
        End If
        ' Same order for the video codec: apply the stored name first, then fall back to
        ' Langue(52) when the check is False. SaveSettings writes AviVideoCodec as it stands, so a
        ' replaced name is what the next save stores.
        If functions.checkVideoCodecExists = False Then
            AviVideoCodec = Langue(52)
        End If

        mVal = ini.LireINI("Settings", "WMVDefault")
        If mVal <> "" Then
            WMVDefault = mVal
        End If
        mVal = ini.LireINI("Settings", "WMVAdvance")
        If mVal <> "" Then
            WMVAdvance = mVal
        End If

        mVal = ini.LireINI("Settings", "WmvChoice")
        If mVal <> "" Then
            WmvChoice = mVal
        End If

        mVal = ini.LireINI("Settings", "CaptureAudio")
        If mVal <> "" Then
            CaptureAudio = mVal
        End If

        mVal = ini.LireINI("Settings", "mDevice")
        If mVal <> "" Then
            mDevice = mVal
        End If

        mVal = ini.LireINI("Settings", "mAudioPin")
        If mVal <> "" Then
            mAudioPin = mVal
        End If

        mVal = ini.LireINI("Settings", "mAudioVolume")
        If mVal <> "" Then
            mAudioVolume = mVal
        End If

        mVal = ini.LireINI("Settings", "mFormat")
        If mVal <> "" Then
            mFormat = mVal
        End If

        mVal = ini.LireINI("Settings", "ModeCapture")
        If mVal <> "" Then
            ModeCapture = mVal
        End If

        mVal = ini.LireINI("Settings", "MouseMode")
        If mVal <> "" Then
            MouseMode = mVal
        End If

        mVal = ini.LireINI("Settings", "WMVAdvanceIndex")
        If mVal <> "" Then
            ' Val parses the leading number and returns a Double, which is converted to Integer.
            ' "3" gives 3 and "4abc" gives 4. Text with no leading digits, such as "x", gives 0
            ' instead of keeping the default.
            WMVAdvanceIndex = Val(mVal)
        End If

        mVal = ini.LireINI("Settings", "mOpacity")
        If mVal <> "" Then
            ' Val returns a Double that is converted back into the String field. "80" stays "80",
            ' "75%" becomes "75", and non-numeric text becomes "0".
            mOpacity = Val(mVal)
        End If

        ' The key is "Ballon", not the field name mballon, so load and save must both use this
        ' same literal.
        mVal = ini.LireINI("Settings", "Ballon")
        If mVal <> "" Then
            ' Only the exact strings "0" and "1" change the flag. Any other non-empty value, such
            ' as "true", leaves the default (True for mballon) in place.
            If mVal = "0" Then
                mballon = False
            End If
            If mVal = "1" Then
                mballon = True
            End If
        End If

        mVal = ini.LireINI("Settings", "InitDir")
        If mVal <> "" Then
            mInitDir = mVal
        End If

        ' Each bDraw flag follows the same rule: "1" sets True, "0" sets False, and anything else
        ' keeps the default False.
        mVal = ini.LireINI("Settings", "bDrawLeftClick")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawLeftClick = False
            End If
            If mVal = "1" Then
                bDrawLeftClick = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawLeftDblClick")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawLeftDblClick = False
            End If
            If mVal = "1" Then
                bDrawLeftDblClick = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawRightClick")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawRightClick = False
            End If
            If mVal = "1" Then
                bDrawRightClick = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawRightDblClick")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawRightDblClick = False
            End If
            If mVal = "1" Then
                bDrawRightDblClick = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawMiddleClick")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawMiddleClick = False
            End If
            If mVal = "1" Then
                bDrawMiddleClick = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawMiddleScrollUp")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawMiddleScrollUp = False
            End If
            If mVal = "1" Then
                bDrawMiddleScrollUp = True
            End If
        End If

        mVal = ini.LireINI("Settings", "bDrawMiddleScrollDown")
        If mVal <> "" Then
            If mVal = "0" Then
                bDrawMiddleScrollDown = False
            End If
            If mVal = "1" Then
                bDrawMiddleScrollDown = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every field to the "Settings" section under the keys LoadSettings looks up, empty
    ''' strings included. A save followed by a load gives back the same values, except that fields
    ''' saved empty reload as their defaults and the codec names go through their checks again.
    ''' </summary>
    Public Sub SaveSettings()
        ini.EcrireINI("Settings", "FPS", mFPS)

        ini.EcrireINI("Settings", "FLVVideoSize", FLVVideoSize)
        ini.EcrireINI("Settings", "FLVVideoBitrate", FLVVideoBitrate)

        ini.EcrireINI("Settings", "FLVAudioBitrate", FLVAudioBitrate)
        ini.EcrireINI("Settings", "FLVAudioSampleRate", FLVAudioSampleRate)
        ini.EcrireINI("Settings", "FLVAudioChannel", FLVAudioChannel)

        ini.EcrireINI("Settings", "SWFVideoSize", SWFVideoSize)
        ini.EcrireINI("Settings", "SWFVideoBitrate", SWFVideoBitrate)

        ini.EcrireINI("Settings", "SWFAudioBitrate", SWFAudioBitrate)
        ini.EcrireINI("Settings", "SWFAudioSampleRate", SWFAudioSampleRate)
        ini.EcrireINI("Settings", "SWFAudioChannel", SWFAudioChannel)

        ini.EcrireINI("Settings", "AviAudioCodec", AviAudioCodec)
        ini.EcrireINI("Settings", "AviVideoCodec", AviVideoCodec)

        ini.EcrireINI("Settings", "WMVDefault", WMVDefault)
        ini.EcrireINI("Settings", "WMVAdvance", WMVAdvance)

        ini.EcrireINI("Settings", "WmvChoice", WmvChoice)

        ini.EcrireINI("Settings", "CaptureAudio", CaptureAudio)

        ini.EcrireINI("Settings", "mDevice", mDevice)
        ini.EcrireINI("Settings", "mAudioPin", mAudioPin)
        ini.EcrireINI("Settings", "mAudioVolume", mAudioVolume)

        ini.EcrireINI("Settings", "mFormat", mFormat)

        ini.EcrireINI("Settings", "ModeCapture", ModeCapture)
        ini.EcrireINI("Settings", "MouseMode", MouseMode)

        ' The Integer is turned into text here; LoadSettings converts it back with Val.
        ini.EcrireINI("Settings", "WMVAdvanceIndex", WMVAdvanceIndex.ToString)

        ' Written exactly as held. A value that came through Val on load is already plain digits.
        ini.EcrireINI("Settings", "mOpacity", mOpacity)

        ' Booleans are written only as "1" or "0", the two strings LoadSettings accepts for them.
        If mballon = True Then
            ini.EcrireINI("Settings", "Ballon", "1")
        Else
            ini.EcrireINI("Settings", "Ballon", "0")
        End If

        If bDrawLeftClick = True Then
            ini.EcrireINI("Settings", "bDrawLeftClick", "1")
        Else
            ini.EcrireINI("Settings", "bDrawLeftClick", "0")
        End If

        If bDrawLeftDblClick = True Then
            ini.EcrireINI("Settings", "bDrawLeftDblClick", "1")
        Else
            ini.EcrireINI("Settings", "bDrawLeftDblClick", "0")
        End If

        If bDrawRightClick = True Then
            ini.EcrireINI("Settings", "bDrawRightClick", "1")
        Else
            ini.EcrireINI("Settings", "bDrawRightClick", "0")
        End If

        If bDrawRightDblClick = True Then
            ini.EcrireINI("Settings", "bDrawRightDblClick", "1")
        Else
            ini.EcrireINI("Settings", "bDrawRightDblClick", "0")
        End If

        If bDrawMiddleClick = True Then
            ini.EcrireINI("Settings", "bDrawMiddleClick", "1")
        Else
            ini.EcrireINI("Settings", "bDrawMiddleClick", "0")
        End If

        If bDrawMiddleScrollUp = True Then
            ini.EcrireINI("Settings", "bDrawMiddleScrollUp", "1")
        Else
            ini.EcrireINI("Settings", "bDrawMiddleScrollUp", "0")
        End If

        If bDrawMiddleScrollDown = True Then
            ini.EcrireINI("Settings", "bDrawMiddleScrollDown", "1")
        Else
            ini.EcrireINI("Settings", "bDrawMiddleScrollDown", "0")
        End If

        ' Stored under "InitDir" rather than the field name mInitDir, matching the key
        ' LoadSettings looks up.
        ini.EcrireINI("Settings", "InitDir", mInitDir)
    End Sub

End Module
