''' <summary>
''' Names shared between forms: the registry place where AverageSplitForm keeps its clip length,
''' the channel list key EditChannelForm edits, the channel type markers and the language selector
''' of MainForm.ButtonTextAndTip.
''' </summary>
Module HandlePublicConst
    ''' <summary>
    ''' Put between a folder and a file name in AverageSplitForm's labels, as GetPartOfForm does.
    ''' </summary>
    Public Const StringFileName As String = "\"
    ''' <summary>
    ''' Key under HKEY_CURRENT_USER, and its DWORD values, holding the last clip length (hours,
    ''' minutes, seconds) of AverageSplitForm.
    ''' </summary>
    Public Const StringRegisterKeyPath As String = "Software\LivePlayRecorder32\AverageSplit"
    Public Const StringRegisterClipHour As String = "ClipHour"
    Public Const StringRegisterClipMinute As String = "ClipMinute"
    Public Const StringRegisterClipSecond As String = "ClipSecond"

    ''' <summary>
    ''' The channel list key under HKEY_CURRENT_USER, the one MainForm opens for its channels. Each
    ''' value is named "&lt;type marker&gt;- &lt;channel name&gt;" and holds the channel URL.
    ''' </summary>
    Public ReadOnly RegKey As String = StringResolver.GetString(2131698416)
    ''' <summary>
    ''' One-character type markers that start a channel value name: radio or TV.
    ''' </summary>
    Public Const ChannelURLTypeRadio As String = "R"
    Public Const ChannelURLTypeTV As String = "T"

    ''' <summary>
    ''' The two caption and tool tip sets of MainForm.ButtonTextAndTip(..., captionSet): its callers
    ''' pass 0 (simpChnese) for a record button at rest and 1 (English) while it records.
    ''' </summary>
    Public Enum e0Language
        simpChnese = 0
        English = 1
    End Enum
End Module
