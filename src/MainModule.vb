''' <summary>
''' Every field in this module is set by one shared initializer, in declaration order, the first
''' time any member of the module is touched. If StringResolver.GetString throws during that pass,
''' the failure surfaces as a TypeInitializationException, and every field here stays unusable for
''' the rest of the process.
''' </summary>
Module UiStrings
    ''' <summary>
    ''' Text1 has no initializer, so it is Nothing rather than an empty string until something
    ''' assigns it. Calling .Length on it throws NullReferenceException, while Len(Text1) returns 0.
    ''' </summary>
    Public Text1 As String
    ''' <summary>
    ''' This equals Integer.MaxValue (2^31 - 1). Because VB checks arithmetic by default,
    ''' MaxIntValue + 1 raises OverflowException instead of wrapping to -2147483648.
    ''' </summary>
    Public MaxIntValue As Integer = 2147483647
    Public DefaultBufferSize As Integer = 200
    ''' <summary>
    ''' The numbers are lookup keys and are passed as they stand. Several fields share a key, such
    ''' as ProductName, ShortName and Text59, so they start with equal text. They are still separate fields,
    ''' and reassigning one leaves the others unchanged.
    ''' </summary>
    Public Text2 As String = StringResolver.GetString(2131694691)
    Public ProductName As String = StringResolver.GetString(2131694654)
    Public ShortName As String = StringResolver.GetString(2131694654)
    Public EditionA As String = StringResolver.GetString(2131694639)
    Public EditionB As String = StringResolver.GetString(2131694639)
    Public Email As String = StringResolver.GetString(2131692939)
    Public WebSite As String = StringResolver.GetString(2131694601)
    Public HomeSite As String = StringResolver.GetString(2131694601)
    Public WebsiteAddress As String = StringResolver.GetString(2131694601)
    Public URL As String = StringResolver.GetString(2131694601)
    Public Text11 As String = StringResolver.GetString(2131695066)
    Public Text12 As String = StringResolver.GetString(2131694998)
    ''' <summary>
    ''' UseAutoConnectLive starts True. A Boolean field with no initializer, like those in NativeMethods, starts
    ''' False.
    ''' </summary>
    Public UseAutoConnectLive As Boolean = True
    Public BuyPageUrl As String = StringResolver.GetString(2131694910)
    Public DownloadPageUrl As String = StringResolver.GetString(2131694910)
    Public Text15 As String = StringResolver.GetString(2131694331)
    Public Text16 As String = StringResolver.GetString(2131694280)
    Public Text17 As String = StringResolver.GetString(2131694239)
    Public Text18 As String = StringResolver.GetString(2131694178)
    Public Text19 As String = StringResolver.GetString(2131694129)
    Public Text20 As String = StringResolver.GetString(2131694528)
    Public Text21 As String = StringResolver.GetString(2131694527)
    Public FileMenuText As String = StringResolver.GetString(2131694504)
    Public OpenMenuText As String = StringResolver.GetString(2131694501)
    Public OpenURLMenuText As String = StringResolver.GetString(2131693923)
    Public StartPreviewErrorMessageC00D1B8A As String = StringResolver.GetString(2131693908)
    Public StartPreviewErrorMessageC00D0072 As String = StringResolver.GetString(2131693893)
    Public StartPreviewErrorMessageC00D1B64 As String = StringResolver.GetString(2131693872)
    Public PreviewCameraMenuText As String = StringResolver.GetString(2131693861)
    Public ExitMenuText As String = StringResolver.GetString(2131693826)
    Public InputDevicesMenuText As String = StringResolver.GetString(2131697407)
    Public RecordingDevicesMenuText As String = StringResolver.GetString(2131697388)
    Public CameraDevicesMenuText As String = StringResolver.GetString(2131697373)
    Public RecFormatMenuText As String = StringResolver.GetString(2131697344)
    Public RecAFormatMenuText As String = StringResolver.GetString(2131697329)
    Public RecAVFormatMenuText As String = StringResolver.GetString(2131697326)
    Public RecACFormatMenuText As String = StringResolver.GetString(2131697297)
    Public RecASFormatMenuText As String = StringResolver.GetString(2131697284)
    Public OptionsMenuText As String = StringResolver.GetString(2131697271)
    Public TopMostMenuText As String = StringResolver.GetString(2131697248)
    Public HideChannelsMenuText As String = StringResolver.GetString(2131697233)
    Public HideRecFilesMenuText As String = StringResolver.GetString(2131697222)
    Public AutoReconnectMenuText As String = StringResolver.GetString(2131697199)
    Public AutoPlayLastChannelMenuText As String = StringResolver.GetString(2131697170)
    Public RestrictMouseAreaOnScreenMenuText As String = StringResolver.GetString(2131697653)
    Public RecordingMuteMenuText As String = StringResolver.GetString(2131697608)
    Public LivePlaybackRecScreenMenuText As String = StringResolver.GetString(2131697593)
    Public SystemWideHotkeyMenuText As String = StringResolver.GetString(2131697578)
    Public RecordTimeLengthMenuText As String = StringResolver.GetString(2131697567)
    Public HelpMenuText As String = StringResolver.GetString(2131697548)
    Public HowToWorkMenuText As String = StringResolver.GetString(2131697548)
    Public HelpOnlineMenuText As String = StringResolver.GetString(2131697529)
    Public ForumMenuText As String = StringResolver.GetString(2131697526)
    Public AppSiteMenuText As String = StringResolver.GetString(2131697509)
    Public AboutMenuText As String = StringResolver.GetString(2131697502)
    Public OutputFilesLabelText As String = StringResolver.GetString(2131697475)
    Public ChannelsLabelText As String = StringResolver.GetString(2131697460)
    Public Text57 As String = StringResolver.GetString(2131694504)
    Public Text58 As String = StringResolver.GetString(2131697433)
    Public Text59 As String = StringResolver.GetString(2131694654)
    Public Text60 As String = StringResolver.GetString(2131697420)
    Public Text61 As String = StringResolver.GetString(2131696887)
    Public Text62 As String = StringResolver.GetString(2131696858)
    Public Text63 As String = StringResolver.GetString(2131696845)
    Public ScreenRecLineText As String = StringResolver.GetString(2131696828)
    Public Text65 As String = StringResolver.GetString(2131696803)
    Public Text66 As String = StringResolver.GetString(2131696770)
    Public Text67 As String = StringResolver.GetString(2131696759)
    ''' <summary>
    ''' The X and Y line offsets are Short, which holds -32768 to 32767. Assigning a larger
    ''' Integer throws OverflowException; for example, CShort(40000) fails. Each pair is a separate
    ''' public field, so changing one pair does not affect any other pair.
    ''' </summary>
    Public ScreenRecLineX As Short = 27
    Public ScreenRecLineY As Short = 20
    Public ScreenRecOtherLineX As Short = 32
    Public ScreenRecOtherLineY As Short = 20
    Public TVCamRecLineText As String = StringResolver.GetString(2131696726)
    Public Text69 As String = StringResolver.GetString(2131696693)
    Public TVCamRecNotRecordingText As String = StringResolver.GetString(2131696656)
    Public Text71 As String = StringResolver.GetString(2131696645)
    Public TVCamRecLineX As Short = 16
    Public TVCamRecLineY As Short = 20
    Public TVCamRecOtherLineX As Short = 43
    Public TVCamRecOtherLineY As Short = 20
    ''' <summary>
    ''' VoiceRecLineText is declared Object even though it holds a String. Under Option Strict On, callers
    ''' must convert it, for example with CStr, before passing it where a String is expected. Under
    ''' Option Strict Off, operations on it bind late.
    ''' </summary>
    Public VoiceRecLineText As Object = StringResolver.GetString(2131697114)
    Public Text73 As String = StringResolver.GetString(2131697103)
    Public Text74 As String = StringResolver.GetString(2131697072)
    Public Text75 As String = StringResolver.GetString(2131697061)
    Public VoiceRecLineX As Short = 33
    Public VoiceRecLineY As Short = 20
    Public VoiceRecOtherLineX As Short = 33
    Public VoiceRecOtherLineY As Short = 20
    Public Text76 As String = StringResolver.GetString(2131697032)
    Public Text77 As String = StringResolver.GetString(2131696995)
    Public Text78 As String = StringResolver.GetString(2131696976)
    Public Text79 As String = StringResolver.GetString(2131696953)
    Public Text80 As String = StringResolver.GetString(2131696946)
    Public Text81 As String = StringResolver.GetString(2131696921)
    Public Text82 As String = StringResolver.GetString(2131696914)
    Public Text83 As String = StringResolver.GetString(2131696369)
    Public Text84 As String = StringResolver.GetString(2131696354)
    Public Text85 As String = StringResolver.GetString(2131696327)
    Public Text86 As String = StringResolver.GetString(2131696296)
    Public Text87 As String = StringResolver.GetString(2131696285)
    Public Text88 As String = StringResolver.GetString(2131696244)
    Public Text89 As String = StringResolver.GetString(2131696177)
    Public RecFileOpenFolderMenuText As String = StringResolver.GetString(2131696160)
    Public RecFileOpenFolderMenuTip As String = StringResolver.GetString(2131696151)
    Public RecFileRenameMenuText As String = StringResolver.GetString(2131696130)
    ''' <summary>
    ''' Space(30) appends thirty spaces after the looked-up text, so a 12-character result becomes
    ''' 42 characters. Trimming the value removes that padding.
    ''' </summary>
    Public RecFileRenameMenuTip As String = StringResolver.GetString(2131696631) & Space(30)
    Public Text94 As String = StringResolver.GetString(2131696953)
    Public RecFileDeleteMenuText As String = StringResolver.GetString(2131696946)
    ''' <summary>
    ''' This field gets the same thirty-space padding as RecFileRenameMenuTip. For example, a 20-character result
    ''' becomes 50 characters.
    ''' </summary>
    Public RecFileDeleteMenuTip As String = StringResolver.GetString(2131696598) & Space(30)
    Public Text97 As String = StringResolver.GetString(2131696565)
    Public RecFileAverageSplitMenuText As String = StringResolver.GetString(2131696546)
    Public RecFileAverageSplitMenuTip As String = StringResolver.GetString(2131696535)
    Public RecFileGetPartOfMenuText As String = StringResolver.GetString(2131696516)
    Public RecFileGetPartOfMenuTip As String = StringResolver.GetString(2131696489)
    Public RecFileSelectOutFolderMenuText As String = StringResolver.GetString(2131696489)
    Public RecFileSelectOutFolderMenuTip As String = StringResolver.GetString(2131696476)
    Public Text104 As String = StringResolver.GetString(2131696449)
    Public Text105 As String = StringResolver.GetString(2131696440)
    Public Text106 As String = StringResolver.GetString(2131696437)
    Public PlayButtonNotPausableTip As String = StringResolver.GetString(2131696430)
    Public PlayButtonPausableTip As String = StringResolver.GetString(2131696411)
    Public PlayButtonPausedTip As String = StringResolver.GetString(2131696404)
    Public Text110 As String = StringResolver.GetString(2131696385)
    Public Text111 As String = StringResolver.GetString(2131695866)
    Public Text112 As String = StringResolver.GetString(2131695866)
    Public Text113 As String = StringResolver.GetString(2131695851)
    Public Text114 As String = StringResolver.GetString(2131695844)
    Public Text115 As String = StringResolver.GetString(2131695825)
    Public PlayButtonTip As String = String.Empty
    Public StopButtonTip As String = String.Empty
    Public MuteTip As String = String.Empty
    Public PlaySpeedTip As String = String.Empty
    Public FastReverseTip As String = String.Empty
    Public PlaySpeedLabelTip As String = String.Empty
    Public FastForwardTip As String = String.Empty
    Public ChannelListTip As String = String.Empty
    Public FileListTip As String = String.Empty
    Public NewVersionLinkText As String = String.Empty
    Public NewVersionLinkTip As String = String.Empty
    Public NOTREGMSG1 As String = String.Empty
    Public VoiceRecIdleText As String = String.Empty
    Public ChannelAddMenuText As String = String.Empty
    Public ChannelAddMenuTip As String = String.Empty
    Public ChannelDeleteMenuText As String = String.Empty
    Public ChannelDeleteMenuTip As String = String.Empty
    Public ChannelEditMenuText As String = String.Empty
    Public ChannelEditMenuTip As String = String.Empty
    Public ChannelImportMenuText As String = String.Empty
    Public ChannelExportMenuText As String = String.Empty
    Public ChannelSearchMoreMenuText As String = String.Empty
    Public REALYDELETESTR1 As String = String.Empty
    Public REALYDELETESTR2 As String = String.Empty
    Public RecFileRenameInUseMessage As String = String.Empty
    Public RecFileDeleteInUseMessage As String = String.Empty
    Public NoVideoSourceMessage As String = String.Empty
    Public NoVideoSourceHelpUrl As String = String.Empty
    Public TVCamRecIdleText As String = String.Empty
    Public DriverMissingMessage As String = String.Empty
    Public DriverDownloadUrl As String = String.Empty
    Public ScreenRecIdleText As String = String.Empty
    Public OpenTitle As String = String.Empty
    Public FilesFilter As String = String.Empty
    Public FileNotFound As String = String.Empty
    Public UnmuteTip As String = Space(1)
    Public UpdateCheckUrl As String = String.Empty
    ' The front of the channel-list file dialogs' filter: an empty description and the bar; the
    ' pattern follows it.
    Public TextFilesFilter As String = "|"
    Public OnlyTextFileMessage As String = String.Empty
    Public VoiceRecStartText As String = String.Empty
    Public VoiceRecStartTip As String = String.Empty
    Public VoiceRecStopText As String = Space(1)
    Public VoiceRecStopTip As String = String.Empty
    Public SourceLabel As String = String.Empty
    Public OutputLabel As String = String.Empty
    Public HotKeyLabel As String = String.Empty
    Public TVCamRecStartText As String = String.Empty
    Public TVCamRecStartTip As String = String.Empty
    Public TVCamRecStopText As String = Space(1)
    Public TVCamRecStopTip As String = String.Empty
    Public RecordTypeLabel As String = String.Empty
    Public VoiceTypeName As String = String.Empty
    Public ScreenRecStartText As String = String.Empty
    Public ScreenRecStartTip As String = String.Empty
    Public ScreenRecStopText As String = Space(1)
    Public ScreenRecStopTip As String = String.Empty
    Public ScreenTypeName As String = String.Empty
    Public NoscriptUrl As String = String.Empty
    Public TrialLimitMessage As String = String.Empty
    Public CameraDeviceNoDeviceMessage As String = StringResolver.GetString(2131695808)
    Public CameraDeviceFormText As String = StringResolver.GetString(2131697373)
    Public CameraDeviceNoticeText As String = StringResolver.GetString(2131695779)
    Public CameraDeviceOkText As String = StringResolver.GetString(2131695748)
    Public CameraDeviceOkToolTip As String = StringResolver.GetString(2131695721)
    Public CameraDeviceOkLineX As Short = 32
    Public CameraDeviceOkLineY As Short = 20
    Public CameraDeviceCloseText As String = StringResolver.GetString(2131695664)
    Public CameraDeviceCloseToolTip As String = StringResolver.GetString(2131695653)
    Public CameraDeviceCloseLineX As Short = 32
    Public CameraDeviceCloseLineY As Short = 20
    Public CameraDeviceApplyText As String = StringResolver.GetString(2131695636)
    Public CameraDeviceApplyToolTip As String = StringResolver.GetString(2131696121)
    Public CameraDeviceApplyLineX As Short = 32
    Public CameraDeviceApplyLineY As Short = 20
    Public AudioDeviceFormText As String = StringResolver.GetString(2131697388)
    Public AudioDeviceNoticeText As String = StringResolver.GetString(2131695779)
    Public AudioDeviceOkText As String = StringResolver.GetString(2131695748)
    Public AudioDeviceOkToolTip As String = StringResolver.GetString(2131695721)
    Public AudioDeviceOkLineX As Short = 32
    Public AudioDeviceOkLineY As Short = 20
    Public AudioDeviceCloseText As String = StringResolver.GetString(2131695664)
    Public AudioDeviceCloseToolTip As String = StringResolver.GetString(2131695653)
    Public AudioDeviceCloseLineX As Short = 32
    Public AudioDeviceCloseLineY As Short = 20
    Public AudioDeviceApplyText As String = StringResolver.GetString(2131695636)
    Public AudioDeviceApplyToolTip As String = StringResolver.GetString(2131696121)
    Public AudioDeviceApplyLineX As Short = 32
    Public AudioDeviceApplyLineY As Short = 20
    Public Msg1329 As String = String.Empty
    Public Msg1289 As String = String.Empty
    Public Msg1286 As String = String.Empty
    Public Text133 As String = StringResolver.GetString(2131696114)
    Public RecordFormatKind As String = StringResolver.GetString(2131696089)
    Public Text135 As String = StringResolver.GetString(2131696078)
    Public Text136 As String = StringResolver.GetString(2131696055)
    Public Text137 As String = StringResolver.GetString(2131696016)
    Public Text138 As String = StringResolver.GetString(2131695748)
    Public Text139 As String = StringResolver.GetString(2131695979)
    Public Width13 As Short = 32
    Public Height13 As Short = 20
    Public Text140 As String = StringResolver.GetString(2131695664)
    Public Text141 As String = StringResolver.GetString(2131695653)
    Public Width14 As Short = 32
    Public Height14 As Short = 20
    Public Text142 As String = StringResolver.GetString(2131695636)
    Public Text143 As String = StringResolver.GetString(2131696121)
    Public Width15 As Short = 32
    Public Height15 As Short = 20
    Public RecScreenMessage As String = StringResolver.GetString(2131695956)
    Public Text145 As String = StringResolver.GetString(2131695927)
    Public OverlayToolTip As String = StringResolver.GetString(2131715720)
    Public StartText As String = StringResolver.GetString(2131715631)
    Public StartToolTip As String = StringResolver.GetString(2131715600)
    Public StartLineX As Short = 23
    Public StartLineY As Short = 18
    Public CancelText As String = StringResolver.GetString(2131695664)
    Public CancelToolTip As String = StringResolver.GetString(2131716095)
    Public CancelLineX As Short = 23
    Public CancelLineY As Short = 18
    Public TopText As String = StringResolver.GetString(2131716076)
    Public HeightText As String = StringResolver.GetString(2131716071)
    Public LeftText As String = StringResolver.GetString(2131716062)
    Public WidthText As String = StringResolver.GetString(2131716041)
    Public OpenURLForm_TitleLable As String = StringResolver.GetString(2131693923)
    Public OpenURLForm_PleaseLable As String = StringResolver.GetString(2131716032)
    Public OpenURLForm_OpenLable As String = StringResolver.GetString(2131694504)
    Public OpenURLForm_OkButton As String = StringResolver.GetString(2131695748)
    ''' <summary>
    ''' OpenURLForm_OkButtonTTip starts as String.Empty, not a lookup result. Unlike Text1, it is never Nothing at
    ''' startup, so .Length returns 0 instead of throwing.
    ''' </summary>
    Public OpenURLForm_OkButtonTTip As String = String.Empty
    Public OpenURLForm_OkButtonLineX As Short = 32
    Public OpenURLForm_OkButtonLineY As Short = 20
    Public OpenURLForm_CancelButton As String = StringResolver.GetString(2131695664)
    Public OpenURLForm_CancelButtonTTip As String = String.Empty
    Public OpenURLForm_CancelButtonLineX As Short = 33
    Public OpenURLForm_CancelButtonLineY As Short = 20
    Public OpenURLForm_BrowseButton As String = StringResolver.GetString(2131715957)
    Public OpenURLForm_BrowseButtonTTip As String = String.Empty
    Public OpenURLForm_BrowseButtonLineX As Short = 33
    Public OpenURLForm_BrowseButtonLineY As Short = 20
    Public Text164 As String = StringResolver.GetString(2131715942)
    Public Text165 As String = StringResolver.GetString(2131695748)
    Public Text166 As String = StringResolver.GetString(2131715913)
    Public Width21 As Short = 42
    Public Height21 As Short = 20
    Public Text167 As String = StringResolver.GetString(2131695664)
    Public Text168 As String = StringResolver.GetString(2131695653)
    Public Width22 As Short = 43
    Public Height22 As Short = 20
    Public Text169 As String = StringResolver.GetString(2131695636)
    Public Text170 As String = StringResolver.GetString(2131696121)
    Public Width23 As Short = 43
    Public Height23 As Short = 20
    Public AboutErrorSeparator As String = StringResolver.GetString(2131715910)
    Public AboutEmailLinkPrefix As String = StringResolver.GetString(2131715881)
    Public AboutFormText As String = StringResolver.GetString(2131697502)
    Public AboutAppNameText As String = StringResolver.GetString(2131694654)
    Public AboutVersionText As String = StringResolver.GetString(2131715864)
    Public AboutOSText As String = StringResolver.GetString(2131715849)
    Public AboutAppEmailText As String = StringResolver.GetString(2131715298)
    Public AboutAppEmailToolTip As String = StringResolver.GetString(2131715281)
    Public AboutAppSiteText As String = StringResolver.GetString(2131715248)
    Public AboutAppSiteToolTip As String = StringResolver.GetString(2131715247)
    Public AboutAppCompanyText As String = StringResolver.GetString(2131715212)
    Public AboutAuthorText As String = StringResolver.GetString(2131715195)
    Public AboutCloseText As String = StringResolver.GetString(2131715174)
    Public AboutCloseToolTip As String = StringResolver.GetString(2131695653)
    Public AboutCloseLineX As Short = 32
    Public AboutCloseLineY As Short = 20
    Public sSysWideHotFormText As String = StringResolver.GetString(2131696995)
    Public sSysWideHotOkText As String = StringResolver.GetString(2131715147)
    Public sSysWideHotOkTip As String = StringResolver.GetString(2131715132)
    Public intButtonOKStart As Short = 33
    Public intButtonOKBackgroundLineTop As Short = 20
    Public sSysWideHotCloseText As String = StringResolver.GetString(2131695664)
    Public sSysWideHotCloseTip As String = StringResolver.GetString(2131695653)
    Public intButtonCloseStart As Short = 33
    Public intButtonCloseBackgroundLineTop As Short = 20
    Public sSysWideHotApplyText As String = StringResolver.GetString(2131695636)
    Public sSysWideHotApplyTip As String = StringResolver.GetString(2131696121)
    Public intButtonApplyStart As Short = 33
    Public intButtonApplyBackgroundLineTop As Short = 20
    Public sSysWideHotRecVoiceText As String = StringResolver.GetString(2131715103)
    Public sSysWideHotRecVoiceKeyText As String = String.Empty
    Public sSysWideHotRecScreenText As String = StringResolver.GetString(2131715074)
    Public sSysWideHotRecScreenKeyText As String = String.Empty
    Public sSysWideHotRecScreenMessage As String = StringResolver.GetString(2131715561)
    Public sSysWideHotModifiersText As String = StringResolver.GetString(2131715558)
    Public sSysWideHotMessageText As String = StringResolver.GetString(2131715543)
    Public sSysWideHotRecScreenMessageEnd As String = StringResolver.GetString(2131715514)
    Public sSysWideHotRecVoiceMessage As String = StringResolver.GetString(2131715489)
    Public sSysWideHotRecVoiceMessageEnd As String = StringResolver.GetString(2131715478)
    Public Text202 As String = StringResolver.GetString(2131715147)
    Public Text203 As String = StringResolver.GetString(2131715463)
    Public Width28 As Short = 33
    Public Height28 As Short = 20
    Public Text204 As String = StringResolver.GetString(2131695664)
    Public Text205 As String = StringResolver.GetString(2131695653)
    Public Width29 As Short = 33
    Public Height29 As Short = 20
    Public Text206 As String = StringResolver.GetString(2131695636)
    Public Text207 As String = StringResolver.GetString(2131696121)
    Public Width30 As Short = 33
    Public Height30 As Short = 20
    Public Text208 As String = StringResolver.GetString(2131715103)
    Public Text209 As String = String.Empty
    Public Text210 As String = StringResolver.GetString(2131715074)
    Public Text211 As String = String.Empty
    Public Text212 As String = StringResolver.GetString(2131715561)
    Public Text213 As String = StringResolver.GetString(2131715558)
    Public Text214 As String = StringResolver.GetString(2131715428)
    Public Text215 As String = StringResolver.GetString(2131715514)
    Public strConHowToWorkWindowTitel As String = StringResolver.GetString(2131697548)
    Public strConHowToWorkYouTubeTitle As String = StringResolver.GetString(2131715405)
    Public strConHowToWorkYouTube01 As String = StringResolver.GetString(2131715364)
    Public strConHowToWorkYouTubeButton As String = StringResolver.GetString(2131715345)
    ''' <summary>
    ''' The intConHowToWork...Left fields are plain Integers with no range check. The pair 30 and 120
    ''' appears twice, for the YouTube and the Voice rows, as independent fields.
    ''' </summary>
    Public intConHowToWorkYouTubeButtonLeft As Integer = 30
    Public strConHowToWorkYouTube02 As String = StringResolver.GetString(2131715330)
    Public intConHowToWorkYouTube02Left As Integer = 120
    Public strConHowToWorkTVTitle As String = StringResolver.GetString(2131714805)
    Public strConHowToWorkTV01 As String = StringResolver.GetString(2131714776)
    Public strConHowToWorkTVButton As String = StringResolver.GetString(2131714731)
    Public intConHowToWorkTVButtonLeft As Integer = 260
    Public strConHowToWorkTV02 As String = StringResolver.GetString(2131715330)
    Public intConHowToWorkTV02Left As Integer = 370
    Public strConHowToWorkVoiceTitle As String = StringResolver.GetString(2131714708)
    Public strConHowToWorkVoice01 As String = StringResolver.GetString(2131715364)
    Public strConHowToWorkVoiceButton As String = StringResolver.GetString(2131714695)
    Public intConHowToWorkVoiceButtonLeft As Integer = 30
    Public strConHowToWorkVoice02 As String = StringResolver.GetString(2131714678)
    Public intConHowToWorkVoice02Left As Integer = 120
    Public strConHowToWorkCamVideoTitle As String = StringResolver.GetString(2131714649)
    Public strConHowToWorkCamVideo01 As String = StringResolver.GetString(2131714638)
    Public strConHowToWorkCamVideoButton As String = StringResolver.GetString(2131714731)
    Public intConHowToWorkCamVideoButtonLeft As Integer = 142
    Public strConHowToWorkCamVideo02 As String = StringResolver.GetString(2131715330)
    Public intConHowToWorkCamVideo02Left As Integer = 254
    Public strConHowToWorkWhyBlackScreen As String = StringResolver.GetString(2131714607)
    Public strConHowToWorkNoSound As String = StringResolver.GetString(2131714574)
    Public strConHowToWorkLinkLabelWhyBlackScreen As String = StringResolver.GetString(2131715033)
    Public FormEditChannelText As String = StringResolver.GetString(2131697578)
    Public FormEditChannelErrortextNameEmpty As String = StringResolver.GetString(2131715008)
    Public FormEditChannelErrortextURLEmpty As String = StringResolver.GetString(2131714987)
    Public Text239 As String = StringResolver.GetString(2131714980)
    Public Text240 As String = StringResolver.GetString(2131714987)
    Public FormEditChannelTextOK As String = StringResolver.GetString(2131715147)
    Public FormEditChannelTextTooltipOK As String = StringResolver.GetString(2131714945)
    Public FormEditChannelLineXOK As Short = 33
    Public FormEditChannelLineYOK As Short = 20
    Public RadioChannelText As String = StringResolver.GetString(2131714922)
    Public RadioChannelTooltip As String = StringResolver.GetString(2131714895)
    Public TVChannelText As String = StringResolver.GetString(2131714276)
    Public TVChannelTooltip As String = StringResolver.GetString(2131714247)
    Public LabelChannelNameText As String = StringResolver.GetString(2131714120)
    Public LabelChannelURLText As String = StringResolver.GetString(2131714105)
    Public FormEditChannelTextCancel As String = StringResolver.GetString(2131695664)
    Public FormEditChannelTextTooltipCancel As String = StringResolver.GetString(2131695653)
    Public FormEditChannelLineXCancel As Short = 33
    Public FormEditChannelLineYCancel As Short = 20
    Public FormEditChannelTextApply As String = StringResolver.GetString(2131695636)
    Public FormEditChannelTextTooltipApply As String = StringResolver.GetString(2131696121)
    Public FormEditChannelLineXApply As Short = 32
    Public FormEditChannelLineYApply As Short = 20
    Public RecordTimeLengthFormText As String = StringResolver.GetString(2131697567)
    Public RecordTimeLengthDayText As String = StringResolver.GetString(2131714084)
    Public RecordTimeLengthHourText As String = StringResolver.GetString(2131714079)
    Public RecordTimeLengthMinuteText As String = StringResolver.GetString(2131714056)
    Public RecordTimeLengthSecondText As String = StringResolver.GetString(2131714053)
    Public RecordTimeLengthNoticeText As String = StringResolver.GetString(2131714556)
    Public RecordTimeLengthOkText As String = StringResolver.GetString(2131715147)
    Public RecordTimeLengthOkToolTip As String = StringResolver.GetString(2131714945)
    Public RecordTimeLengthOkLineX As Short = 32
    Public RecordTimeLengthOkLineY As Short = 20
    Public RecordTimeLengthCloseText As String = StringResolver.GetString(2131695664)
    Public RecordTimeLengthCloseToolTip As String = StringResolver.GetString(2131695653)
    Public RecordTimeLengthCloseLineX As Short = 32
    Public RecordTimeLengthCloseLineY As Short = 20
    Public RecordTimeLengthApplyText As String = StringResolver.GetString(2131695636)
    Public RecordTimeLengthApplyToolTip As String = StringResolver.GetString(2131696121)
    Public RecordTimeLengthApplyLineX As Short = 32
    Public RecordTimeLengthApplyLineY As Short = 20
    Public StringSplitVideoCaption As String = StringResolver.GetString(2131696546)
    Public StringSourceFileName As String = StringResolver.GetString(2131714527)
    Public StringOutputDir As String = StringResolver.GetString(2131714510)
    Public StringHour As String = StringResolver.GetString(2131714079)
    Public StringMinute As String = StringResolver.GetString(2131714056)
    Public StringSecond As String = StringResolver.GetString(2131714053)
    Public StringPerClip As String = StringResolver.GetString(2131714483)
    Public StringSplitState As String = StringResolver.GetString(2131696440)
    Public StringElapsedtime As String = StringResolver.GetString(2131714476)
    Public StringBeginSplit As String = StringResolver.GetString(2131714461)
    Public StringBeginSplitToolTip As String = StringResolver.GetString(2131714454)
    Public StringSplitDoing As String = StringResolver.GetString(2131714427)
    Public SplitUnderlineLeft As Short = 33
    Public SplitUnderlineTop As Short = 19
    Public StringStopSplit As String = StringResolver.GetString(2131696770)
    Public StringStopSplitToolTip As String = StringResolver.GetString(2131714408)
    Public StopUnderlineLeft As Short = 33
    Public StopUnderlineTop As Short = 20
    Public StringClose As String = StringResolver.GetString(2131695664)
    Public StringCloseToolTip As String = StringResolver.GetString(2131695653)
    Public CloseUnderlineLeft As Short = 33
    Public CloseUnderlineTop As Short = 20
    Public TextGetPartOfCaption As String = StringResolver.GetString(2131696535)
    Public TextSourceFileName As String = StringResolver.GetString(2131714527)
    Public TextOutputDir As String = StringResolver.GetString(2131714510)
    Public TextHour As String = StringResolver.GetString(2131714079)
    Public TextMinute As String = StringResolver.GetString(2131714056)
    Public TextSecond As String = StringResolver.GetString(2131714053)
    Public TextStartPosition As String = StringResolver.GetString(2131714393)
    Public TextEndPosition As String = StringResolver.GetString(2131714390)
    Public TextProgress As String = StringResolver.GetString(2131696440)
    Public TextFinish As String = StringResolver.GetString(2131696440)
    Public TextElapsedtime As String = StringResolver.GetString(2131714476)
    Public TextSplit As String = StringResolver.GetString(2131714461)
    Public TextSplitTooltip As String = StringResolver.GetString(2131714454)
    Public TextSplitDoing As String = StringResolver.GetString(2131714427)
    Public GetPartOfSplitLineX As Short = 33
    Public GetPartOfSplitLineY As Short = 19
    Public TextStop As String = StringResolver.GetString(2131696770)
    Public TextStopTooltip As String = StringResolver.GetString(2131714408)
    Public GetPartOfStopLineX As Short = 33
    Public GetPartOfStopLineY As Short = 20
    Public TextClose As String = StringResolver.GetString(2131695664)
    Public TextCloseTooltip As String = StringResolver.GetString(2131695653)
    Public GetPartOfCloseLineX As Short = 33
    Public GetPartOfCloseLineY As Short = 20
End Module

''' <summary>
''' Fields here with no initializer start zeroed: Booleans are False, numbers are 0, and Strings and
''' structure String members are Nothing. The Declare statements have no Charset clause, so String
''' arguments are marshaled as ANSI.
''' </summary>
Module NativeMethods
    ''' <summary>
    ''' HotKeys and the other structure-typed fields are value types. Dim r = HotKeys makes a copy,
    ''' and changes to r do not reach HotKeys until r is assigned back. Setting a member directly,
    ''' as in HotKeys.VoiceHotKeyEnabled = True, changes the field itself.
    ''' </summary>
    Public HotKeys As HotKeySettings
    Public RecordSettings As TimeStamp
    Public SplitSetting As SplitClipLength
    Public pu As Boolean
    Public FullScreen As Boolean
    Public MediaPlayerVersion As Integer
    Public WordValue1 As UShort
    Public RecFileName As String
    Public RecordAllowed As Boolean
    Public MainFormWasTopMost As Boolean
    Public RecScreenLeftAdd As Integer
    Public RecScreenTopAdd As Integer
    Public RecScreenRightAdd As Integer
    Public RecScreenBottomAdd As Integer
    Public RefreshCount As Integer
    Public RefreshSecs As Integer
    Public MouseAreaLeft As Integer
    Public MouseAreaCenterX As Integer
    Public MouseAreaRight As Integer
    Public MouseAreaTop As Integer
    Public MouseAreaCenterY As Integer
    Public MouseAreaBottom As Integer
    Public SelectedChannel As String
    Public UnderlineFlag As Boolean
    Public RefreshSuccess As Boolean
    Public WordValue2 As UShort
    Public WordValue3 As UShort
    Public PlayFile As String = String.Empty
    Public SelectedChannelURL As String
    Public SelectedChannelIndex As Integer
    Public RefreshUrl As String
    Public TextSetting6 As String
    Public StartActive As Boolean
    Public AppInfo As SessionDetails
    Public Display As DisplayInfo
    Public Options As OptionFlags
    Public RecScreenArea As Dimensions

    ''' <summary>
    ''' RegisterHotKey returns nonzero on success. It returns zero on failure, for example when the
    ''' same key combination is already registered. Each successful registration is paired with
    ''' UnregisterHotKey using the same hwnd and id.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer) As Integer
    ''' <summary>
    ''' The ANSI marshaling matches the A entry point, so characters outside the current code page
    ''' do not survive the call. A return of 0 means failure. Because the return type is Short, atom
    ''' values of &amp;H8000 and above read as negative; for example, &amp;HC000 arrives as -16384.
    ''' </summary>
    Public Declare Function GlobalAddAtomA Lib "kernel32.dll" (ByVal lpString As String) As Short
    ''' <summary>
    ''' Each successful GlobalAddAtomA call for the same string raises that atom's reference count
    ''' by one. The atom remains in the global table until an equal number of GlobalDeleteAtom
    ''' calls.
    ''' </summary>
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Integer) As Integer
    ''' <summary>
    ''' OpenProcess returns zero on failure. A nonzero handle stays open, and holds the process
    ''' object, until it is passed to CloseHandle once.
    ''' </summary>
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As IntPtr
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Integer
    ''' <summary>
    ''' True when path names an existing folder; False for a file, a missing path or Nothing.
    ''' </summary>
    Public Function IsFolder(ByVal path As String) As Boolean
        Return System.IO.Directory.Exists(path)
    End Function
    ''' <summary>
    ''' SetCursorPos takes screen coordinates, not coordinates relative to a form's client area.
    ''' </summary>
    Public Function SetCursorPos(ByVal x As Integer, ByVal y As Integer) As Long
        Cursor.Position = New Point(x, y)
        Return 1
    End Function
    ''' <summary>
    ''' ReleaseCapture only releases mouse capture held by a window that belongs to the calling
    ''' thread.
    ''' </summary>
    Public Function ReleaseCapture() As Long
        Dim f As Form = Form.ActiveForm
        If f IsNot Nothing Then f.Capture = False
        Return 1
    End Function
    ''' <summary>
    ''' SendMessageA is synchronous. It returns only after the target window procedure has handled
    ''' the message, so sending to a window whose thread is not pumping messages blocks the caller.
    ''' </summary>
    Public Function SendMessageA(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Long
        ' WM_SYSCOMMAND with SC_MOVE + HTCAPTION: the window follows the mouse until the button is released.
        Dim target As Control = Control.FromHandle(hwnd)
        If wMsg <> &H112 OrElse wParam <> &HF012 OrElse target Is Nothing Then Return 0
        ' A press on the size grip, the scroll-bar-sized square in the client area's bottom-right corner, is left to the form, which sizes it.
        Dim grip As New Rectangle(target.ClientSize.Width - SystemInformation.VerticalScrollBarWidth, target.ClientSize.Height - SystemInformation.HorizontalScrollBarHeight, SystemInformation.VerticalScrollBarWidth, SystemInformation.HorizontalScrollBarHeight)
        If grip.Contains(target.PointToClient(Cursor.Position)) Then Return 0
        Dim start As Point = Cursor.Position, origin As Point = target.Location
        Do While Control.MouseButtons = MouseButtons.Left
            target.Location = New Point(origin.X + Cursor.Position.X - start.X, origin.Y + Cursor.Position.Y - start.Y)
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop
        Return 0
    End Function
    ''' <summary>
    ''' GetSystemMetrics gives the drag rectangle's width for index 68 and its height for any other
    ''' index.
    ''' </summary>
    Public Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
        ' 68 and 69 (SM_CXDRAG, SM_CYDRAG) are the only metrics the code asks for.
        If nIndex = 68 Then Return SystemInformation.DragSize.Width
        Return SystemInformation.DragSize.Height
    End Function

    Public SidePanelWidth As UInteger = 135UI

    ''' <summary>
    ''' HotKeySettings holds the voice and the screen hot key in two groups of the same shape: the
    ''' enabled flag, the modifiers text, the RegisterHotKey modifier flags made from it, the key text
    ''' and the atom id. Its Strings start as Nothing.
    ''' </summary>
    Public Structure HotKeySettings
        Public VoiceHotKeyEnabled As Boolean
        Public VoiceModifiersText As String
        Public VoiceModifiers As UShort
        Public VoiceKeyText As String
        Public VoiceAtomId As Integer
        Public ScreenHotKeyEnabled As Boolean
        Public ScreenModifiersText As String
        Public ScreenModifiers As UShort
        Public ScreenKeyText As String
        Public ScreenAtomId As Integer
    End Structure

    ''' <summary>
    ''' Day, Hour, Minute and Second are UShorts from 0 to 65535, and FileSize is a UInteger from 0 to
    ''' 4294967295. FileSize is stored on its own and is not computed from the parts in this structure.
    ''' </summary>
    Public Structure TimeStamp
        Public Day As UShort
        Public Hour As UShort
        Public Minute As UShort
        Public Second As UShort
        Public FileSize As UInteger
    End Structure

    ''' <summary>
    ''' The clip length of AverageSplitForm, in hours, minutes and seconds, each a UShort. The form
    ''' saves it to the registry and reads it back.
    ''' </summary>
    Public Structure SplitClipLength
        Public ClipHour As UShort
        Public ClipMinute As UShort
        Public ClipSecond As UShort
    End Structure

    ''' <summary>
    ''' Left and Top are signed and may be negative. Width and Height are UInteger, so
    ''' subtracting a larger value from a smaller one throws OverflowException; for example, 100UI -
    ''' 200UI fails.
    ''' </summary>
    Public Structure DisplayInfo
        Public Left As Integer
        Public Top As Integer
        Public Width As UInteger
        Public Height As UInteger
        Public Maximized As Boolean
        Public Volume As UInteger
        Public RecordFolder As String
        Public ChannelFileFolder As String
        Public OpenFileFolder As String
        Public PreviewCamera As Boolean
    End Structure

    ''' <summary>
    ''' SessionDetails has eleven String members, which start as Nothing, and one UInteger, BuildNumber,
    ''' which starts at 0.
    ''' </summary>
    Public Structure SessionDetails
        Public Email As String
        Public ProductName As String
        Public Edition As String
        Public WebSite As String
        Public ShortTitle As String
        Public BuildText As String
        Public BuildNumber As UInteger
        Public AppPath As String
        Public DataFilePath As String
        Public RecordFolder As String
        Public SnapFolder As String
        Public Title As String
    End Structure

    ''' <summary>
    ''' OptionFlags starts with every Boolean option False and LastChannel as Nothing.
    ''' </summary>
    Public Structure OptionFlags
        Public AlwaysOnTop As Boolean
        Public HideChannels As Boolean
        Public HideRecFiles As Boolean
        Public AutoReconnect As Boolean
        Public AutoPlayLastChannel As Boolean
        Public RestrictMouseArea As Boolean
        Public LivePlaybackRecScreen As Boolean
        Public LastChannel As String
        Public RecordingMute As Boolean
    End Structure

    ''' <summary>
    ''' Left and Top are signed, and Width and Height are unsigned. CInt(Width) throws OverflowException
    ''' when Width is above 2147483647.
    ''' </summary>
    Public Structure Dimensions
        Public Left As Integer
        Public Top As Integer
        Public Width As UInteger
        Public Height As UInteger
    End Structure
End Module

''' <summary>
''' This module holds four parallel sets of Windows Media Encoder COM objects. Each field but
''' Encoder3, WmeCam and VideoSource4, which are created at start, stays Nothing until assigned.
''' Setting a field to Nothing does not release the COM object at once; release happens at
''' garbage collection unless Marshal.ReleaseComObject or FinalReleaseComObject
''' is called. These are shared module fields, so an assigned object stays reachable for the life of
''' the process unless the field is cleared.
''' </summary>
Module EncoderState
    Public _profileInfo As ProfileInfo
    Public _profileSettings As ProfileSettings
    ''' <summary>
    ''' The first set has no video source, custom profile or audience field. Sets two and three have
    ''' all of them. Set four has a video source but no custom profile or audience.
    ''' </summary>
    Public _encoder As WMEncoderLib.WMEncoder
    Public SourceGroups As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup As WMEncoderLib.IWMEncSourceGroup2
    Public AudioSource As WMEncoderLib.IWMEncAudioSource
    Public Profiles As WMEncoderLib.IWMEncProfileCollection
    Public Profile As WMEncoderLib.IWMEncProfile
    Public RecFile As WMEncoderLib.IWMEncFile
    Public RegisteredFlag As Integer
    Public RecordIndex As Integer
    Public Encoder As WMEncoderLib.WMEncoder
    Public SourceGroups2 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup2 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource As WMEncoderLib.IWMEncVideoSource2
    Public AudioSource2 As WMEncoderLib.IWMEncAudioSource
    Public Profiles2 As WMEncoderLib.IWMEncProfileCollection
    Public Profile2 As WMEncoderLib.IWMEncProfile
    Public CustomProfile2 As WMEncoderLib.WMEncProfile2
    Public Audience2 As WMEncoderLib.IWMEncAudienceObj
    Public EncoderFile As WMEncoderLib.IWMEncFile
    Public InputCount As Integer = SourceCount(False)
    Public StreamIndex As Integer
    Public Encoder3 As New WMEncoderLib.WMEncoder
    Public SourceGroups3 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup3 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource3 As WMEncoderLib.IWMEncVideoSource2
    Public AudioSource3 As WMEncoderLib.IWMEncAudioSource
    Public Profiles3 As WMEncoderLib.IWMEncProfileCollection
    Public Profile3 As WMEncoderLib.IWMEncProfile
    Public CustomProfile3 As WMEncoderLib.WMEncProfile2
    Public Audience3 As WMEncoderLib.IWMEncAudienceObj
    Public OutputFile3 As WMEncoderLib.IWMEncFile
    Public PBarAudioSourceValue As Integer = SourceCount(False)
    Public VideoSourceIndex As Integer
    Public WmeCam As New WMEncoderLib.WMEncoder
    Public SourceGroups4 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup4 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource4 As WMEncoderLib.IWMEncVideoSource2 = New WMEncoderLib.WMEncVideoSource
    Public AudioSource4 As WMEncoderLib.IWMEncAudioSource
    Public Profiles4 As WMEncoderLib.IWMEncProfileCollection
    Public Profile4 As WMEncoderLib.IWMEncProfile
    Public OutputFile4 As WMEncoderLib.IWMEncFile
    Public CamVideoSourceValue As Integer = SourceCount(True)
    Public CamVideoSourceIndex As Integer
    ''' <summary>
    ''' DataViewCamIndex starts at 0, and DataViews and WmeDataViewMovingPicCam start as Nothing.
    ''' </summary>
    Public DataViews As WMEncoderLib.IWMEncDataViewCollection
    Public WmeDataViewMovingPicCam As WMPREVIEWLib.WMEncDataView
    Public DataViewCamIndex As Integer
    ''' <summary>
    ''' These strings are resolved once, during this module's shared initialization, in the same way
    ''' as UiStrings. DefaultTVRecFormat and DefaultCamRecFormat share a key, and so do
    ''' DefaultAudioDevice and DefaultAudioCodec.
    ''' </summary>
    Public DefaultVoiceRecFormat As String = StringResolver.GetString(2131717438)
    Public DefaultTVRecFormat As String = StringResolver.GetString(2131691131)
    Public DefaultCamRecFormat As String = StringResolver.GetString(2131691131)
    Public DefaultScreenRecFormat As String = StringResolver.GetString(2131691071)
    Public DefaultVideoDevice As String = StringResolver.GetString(2131717420)
    Public DefaultAudioDevice As String = StringResolver.GetString(2131717376)
    Public DefaultAudioCodec As String = StringResolver.GetString(2131717376)
    Public DefaultVideoCodec As String = StringResolver.GetString(2131716835)

    ''' <summary>
    ''' ProfileInfo and ProfileSettings are value types with String members that start as Nothing.
    ''' Copying one copies all four members.
    ''' </summary>
    Public Structure ProfileInfo
        Public VoiceRecFormat As String
        Public TVRecFormat As String
        Public CamRecFormat As String
        Public ScreenRecFormat As String
    End Structure

    Public Structure ProfileSettings
        Public AudioInputDevice As String
        Public CompressAudioDevice As String
        Public CompressVideoDevice As String
        Public VideoInputDevice As String
    End Structure

    ''' <summary>
    ''' Counts the capture devices the encoder's source plug-ins list, filtered as the device dialogs
    ''' filter them: video devices (scheme "device") or audio devices (the audio scheme). The screen
    ''' and player-area sets take their picture from the screen, so their count is the audio devices.
    ''' </summary>
    Private Function SourceCount(ByVal video As Boolean) As Integer
        Dim count As Integer = 0
        ' A plug-in list that can't be read counts as the devices found so far.
        On Error GoTo ErrExit_Function
        Dim plugins As WMEncoderLib.IWMEncSourcePluginInfoManager = New WMEncoderLib.WMEncoder().SourcePluginInfoManager
        For i As Integer = 0 To plugins.Count - 1
            Dim plugin As WMEncoderLib.IWMEncPluginInfo = plugins.Item(i)
            If video And plugin.SchemeType = "device" And plugin.Resources And (plugin.MediaType And WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO) <> 0 Then
                count += plugin.Count
            ElseIf Not video And plugin.SchemeType = "{3b21eacd-02fe-11d2-aae1-00805fc2ed9d}" And plugin.Resources And plugin.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Then
                count += plugin.Count
            End If
        Next

ErrExit_Function:
        Return count
    End Function

    ''' <summary>
    ''' Builds set four (camera preview and recording) afresh: a new encoder whose file name is empty,
    ''' so it runs without writing until a recording names a file, and a new preview data view. The
    ''' index is the device index; 9998 rebuilds for the current device after a recording, and 9999
    ''' tears the set down: the view is dropped and an idle encoder is left, because the device
    ''' dialogs read WmeCam.RunState whether or not a preview runs. A previous encoder and view of the
    ''' set are stopped first. The video source VideoSource4 stays, because the preview is sized from
    ''' it before this is called.
    ''' </summary>
    Public Sub UpdateCapturePreview(ByVal index As UShort)
        If WmeDataViewMovingPicCam IsNot Nothing Then WmeDataViewMovingPicCam.StopView(DataViewCamIndex)
        If WmeCam IsNot Nothing Then WmeCam.Stop()
        WmeCam = New WMEncoderLib.WMEncoder
        OutputFile4 = WmeCam.File
        If index = 9999 Then
            WmeDataViewMovingPicCam = Nothing
            Exit Sub
        End If
        WmeDataViewMovingPicCam = New WMPREVIEWLib.WMEncDataView
        DataViewCamIndex = 0
    End Sub

    ''' <summary>
    ''' Builds set one (voice) afresh for a device index: a new encoder and its file. A previous
    ''' encoder of the set is stopped first. The caller releases the encoder after each recording.
    ''' </summary>
    Public Sub ResetVoiceEncoder(ByVal index As UShort)
        If _encoder IsNot Nothing Then _encoder.Stop()
        _encoder = New WMEncoderLib.WMEncoder
        RecFile = _encoder.File
    End Sub

    ''' <summary>
    ''' Builds set two (screen recording) afresh for a device index and output size: a new encoder,
    ''' its file and a video source of that size for the crop margins. A previous encoder of the set
    ''' is stopped first.
    ''' </summary>
    Public Sub SetVideoSize(ByVal index As UShort, ByVal width As UShort, ByVal height As UShort)
        If Encoder IsNot Nothing Then Encoder.Stop()
        Encoder = New WMEncoderLib.WMEncoder
        EncoderFile = Encoder.File
        VideoSource = New WMEncoderLib.WMEncVideoSource
        VideoSource.Width = width
        VideoSource.Height = height
    End Sub

    ''' <summary>
    ''' Builds set three (player-area recording) afresh in the same way as SetVideoSize.
    ''' </summary>
    Public Sub SetWmeVideoSize(ByVal index As UShort, ByVal width As UShort, ByVal height As UShort)
        If Encoder3 IsNot Nothing Then Encoder3.Stop()
        Encoder3 = New WMEncoderLib.WMEncoder
        OutputFile3 = Encoder3.File
        VideoSource3 = New WMEncoderLib.WMEncVideoSource
        VideoSource3.Width = width
        VideoSource3.Height = height
    End Sub
End Module
