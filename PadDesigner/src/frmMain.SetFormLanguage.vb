' Applies localized text to the main ribbon form. It does this by overwriting the Text and Tooltip
' of ribbon items, ribbon group captions, combo entries and a few plain controls, plus the window
' title, with strings fetched from rm.GetString by fixed keys. Each statement replaces a property
' outright, so running the method again re-applies the same strings without piling anything up.
' The title suffix is not duplicated either, because the title is rebuilt from its base string
' first. The closing steps re-lay out a set of ribbon bars, nudge the form width and repaint, so
' that the new string lengths are measured and drawn after every text is in place.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Text
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml.Serialization
Imports Renci.SshNet
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Resources
Imports System.Data.SQLite
Imports System.Threading.Thread
Imports JalneRoControlLibrary

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Takes no arguments; everything it shows comes from rm.GetString with hard-coded keys, so the
    ''' result reflects whatever rm returns at call time. The text assignments do not depend on one
    ''' another and can be reordered or extended freely. All of them must come before the layout and
    ''' refresh steps at the end, because those steps size the bars from the text already set.
    ''' </summary>
    Public Sub SetFormLanguage()

        ' FillinNuvoCommands and FillInOpusItems run first, so whatever they populate is already
        ' in place when the closing layout pass and repaint happen.
        FillinNuvoCommands()
        FillInOpusItems()


        ' Text keys and tooltip keys come from two separate numbered ranges, for example
        ' ButtonItem2 pairs String1 with String354. Adding a captioned, tipped item therefore
        ' means adding one key in each range.
        ButtonItem2.Text = rm.GetString("String1")
        ButtonItem2.Tooltip = rm.GetString("String354")
        ' Some keys are plain words rather than numbered names ("Open", "Close", "Save", "Delete",
        ' "Copy"). They go through the same rm.GetString call, and several are shared by more than
        ' one control further down.
        ButtonItem3.Text = rm.GetString("Open")
        ButtonItem3.Tooltip = rm.GetString("String355")
        ButtonItem4.Text = rm.GetString("String3")
        ButtonItem4.Tooltip = rm.GetString("String356")
        ButtonItem20.Text = rm.GetString("String4")
        ButtonItem20.Tooltip = rm.GetString("String357")
        ButtonItem63.Text = rm.GetString("String5")
        ButtonItem63.Tooltip = rm.GetString("String358")
        ButtonItem7.Text = rm.GetString("Close")
        ButtonItem7.Tooltip = rm.GetString("String359")

        ButtonItem12.Text = rm.GetString("String7")
        ButtonItem13.Text = rm.GetString("String8")
        ' labelItem8 differs only in letter case from the LabelItem naming used elsewhere; Visual
        ' Basic identifiers are case-insensitive, so this binds to the same member as LabelItem8.
        labelItem8.Text = rm.GetString("String9")

        ButtonItem1.Text = rm.GetString("String15")
        ButtonItem1.Tooltip = rm.GetString("String353")

        ButtonItem136.Text = rm.GetString("String16")
        ButtonItem136.Tooltip = rm.GetString("String360")



        ' The rib-prefixed members, here and in the lines that follow, receive captions only and
        ' no tooltips.
        ribStart.Text = rm.GetString("String17")

        ribProjectSettings.Text = rm.GetString("String18")

        ribPageLayout.Text = rm.GetString("String19")

        ribObjectProperties.Text = rm.GetString("String20")
        ribDeviceProperties.Text = rm.GetString("String21")
        ribGroupProperties.Text = rm.GetString("String22")
        ribSubPageProperties.Text = rm.GetString("String23")
        ribProcessorProperties.Text = rm.GetString("String24")

        ButtonItem15.Text = rm.GetString("String25")
        ButtonItem16.Text = rm.GetString("String26")
        ButtonItem26.Text = rm.GetString("String27")

        ' RibbonBar20 is one of the bars passed to RecalcLayout at the end, so the width of its
        ' new caption is taken into account there.
        RibbonBar20.Text = rm.GetString("String28")

        ButtonItem41.Text = rm.GetString("String29")
        ButtonItem41.Tooltip = rm.GetString("String361")

        ButtonItem43.Text = rm.GetString("String30")
        ButtonItem43.Tooltip = rm.GetString("String362")


        RibbonBar30.Text = rm.GetString("String31")

        ButtonItem80.Text = rm.GetString("String32")
        ButtonItem80.Tooltip = rm.GetString("String363")

        ButtonItem81.Text = rm.GetString("String33")
        ButtonItem81.Tooltip = rm.GetString("String364")

        ButtonItem82.Text = rm.GetString("String34")
        ButtonItem82.Tooltip = rm.GetString("String365")

        ButtonItem99.Text = rm.GetString("String35")
        ButtonItem99.Tooltip = rm.GetString("String366")

        ButtonItem105.Text = rm.GetString("String36")
        ButtonItem105.Tooltip = rm.GetString("String367")

        RibbonBar50.Text = rm.GetString("String37")

        ButtonItem123.Text = rm.GetString("String38")
        ButtonItem123.Tooltip = rm.GetString("String368")

        ButtonItem83.Text = rm.GetString("String39")
        ButtonItem83.Tooltip = rm.GetString("String369")

        RibbonBar2.Text = rm.GetString("String40")

        ButtonItem17.Text = rm.GetString("String41")
        ButtonItem17.Tooltip = rm.GetString("String370")
        ButtonItem131.Text = rm.GetString("String42")
        ButtonItem131.Tooltip = rm.GetString("String371")
        RibbonBar1.Text = rm.GetString("String43")

        ButtonItem67.Text = rm.GetString("String44")
        ButtonItem67.Tooltip = rm.GetString("String372")

        ButtonItem14.Text = rm.GetString("String45")
        ButtonItem14.Tooltip = rm.GetString("String373")

        ButtonItem76.Text = rm.GetString("String46")
        ButtonItem76.Tooltip = rm.GetString("String374")

        ButtonItem77.Text = rm.GetString("String47")

        ButtonItem78.Text = rm.GetString("String48")

        RibbonBar12.Text = rm.GetString("String49")

        ButtonItem35.Text = rm.GetString("String50")
        ButtonItem35.Tooltip = rm.GetString("String375")
        ButtonItem140.Text = rm.GetString("String51")
        ButtonItem140.Tooltip = rm.GetString("String376")
        ButtonItem141.Text = rm.GetString("String52")
        ButtonItem141.Tooltip = rm.GetString("String377")

        RibbonBar23.Text = rm.GetString("String53")

        ButtonItem65.Text = rm.GetString("Lock")
        ButtonItem65.Tooltip = rm.GetString("String378")

        LabelItem33.Text = rm.GetString("String56")
        RibbonBar26.Text = rm.GetString("String57")

        ButtonItem66.Text = rm.GetString("String58")
        ButtonItem66.Tooltip = rm.GetString("String379")

        LabelItem34.Text = rm.GetString("String59")
        LabelItem35.Text = rm.GetString("String60")
        RibbonBar32.Text = rm.GetString("String61")


        ButtonItem36.Text = rm.GetString("String62")

        RibbonBar27.Text = rm.GetString("String63")

        ' The " <expand/>" tag is appended in code after the looked-up text, so the resource
        ' strings hold only words and the tag is identical in every language. A translation that
        ' also carried the tag would end up with it twice.
        ButtonItem69.Text = rm.GetString("String64") & " <expand/>"
        ButtonItem69.Tooltip = rm.GetString("String380")
        ButtonItem70.Text = rm.GetString("String65")

        ButtonItem121.Text = rm.GetString("String66")
        RibbonBar46.Text = rm.GetString("String67")

        ButtonItem108.Text = rm.GetString("String68")
        ButtonItem108.Tooltip = rm.GetString("String381")
        chkHideStatusBar.Text = rm.GetString("String69")

        LabelItem4.Text = rm.GetString("String70")
        ' Only each ComboItem's Text is replaced; items keep their order and positions in their
        ' lists. Code that selects items by index is unaffected by the language, whereas code that
        ' compares displayed text would see a different string per language.
        ComboItem95.Text = rm.GetString("String71")
        ComboItem96.Text = rm.GetString("String72")
        ComboItem97.Text = rm.GetString("String73")
        RibbonBar49.Text = rm.GetString("String74")

        ' The caption key here is the word "Disabled", while the tooltip uses the numbered
        ' String382. Whatever rm returns for "Disabled" becomes this button's caption.
        btnMakeProjectFitScreen.Text = rm.GetString("Disabled")
        btnMakeProjectFitScreen.Tooltip = rm.GetString("String382")

        RibbonBar4.Text = rm.GetString("String77")

        ButtonItem9.Text = rm.GetString("String78")
        ButtonItem9.Tooltip = rm.GetString("String383")
        ButtonItem10.Text = rm.GetString("String79")
        ButtonItem10.Tooltip = rm.GetString("String384")
        ButtonItem8.Text = rm.GetString("String80")
        ButtonItem8.Tooltip = rm.GetString("String385")
        ButtonItem11.Text = rm.GetString("String81")
        ButtonItem11.Tooltip = rm.GetString("String386")
        ButtonItem47.Text = rm.GetString("String82")
        ButtonItem47.Tooltip = rm.GetString("String387")
        ButtonItem85.Text = rm.GetString("String83")
        ButtonItem85.Tooltip = rm.GetString("String388")
        ButtonItem27.Text = rm.GetString("String84")
        ButtonItem27.Tooltip = rm.GetString("String389")
        ButtonItem119.Text = rm.GetString("String85")
        ButtonItem119.Tooltip = rm.GetString("String390")
        RibbonBar3.Text = rm.GetString("String86")


        ' Same suffix pattern as ButtonItem69. The tag is added to eight captions in this method:
        ' ButtonItem69, ButtonItem22, colorPageBackground, colorObjectHighlight, ButtonItem71,
        ' ButtonItem29, ButtonItem30 and ButtonItem39.
        ButtonItem22.Text = rm.GetString("String87") & " <expand/>"
        ButtonItem22.Tooltip = rm.GetString("String391")
        ButtonItem21.Text = rm.GetString("String88")

        ButtonItem103.Text = rm.GetString("String89")

        ButtonItem25.Text = rm.GetString("String90")

        btnSubPageImageOriginal.Text = rm.GetString("String91")

        ButtonItem143.Text = rm.GetString("String92")

        colorPageBackground.Text = rm.GetString("String93") & " <expand/>"
        colorPageBackground.Tooltip = rm.GetString("String392")
        RibbonBar5.Text = rm.GetString("String94")
        colorObjectHighlight.Text = rm.GetString("String95") & " <expand/>"
        colorObjectHighlight.Tooltip = rm.GetString("String393")
        ButtonItem124.Text = rm.GetString("String96")
        ButtonItem124.Tooltip = rm.GetString("String394")
        RibbonBar25.Text = rm.GetString("String97")

        ButtonItem24.Text = rm.GetString("String98")
        ' String332 is shared: the same key later supplies ButtonItem61's tooltip, so editing that
        ' one string changes both tips.
        ButtonItem24.Tooltip = rm.GetString("String332")
        ButtonItem118.Text = rm.GetString("String99")
        ButtonItem118.Tooltip = rm.GetString("String395")

        RibbonBar28.Text = rm.GetString("String100")
        ButtonItem71.Text = rm.GetString("String101") & " <expand/>"
        ButtonItem71.Tooltip = rm.GetString("String396")
        ButtonItem72.Text = rm.GetString("String102")
        ButtonItem125.Text = rm.GetString("String103")
        ButtonItem125.Tooltip = rm.GetString("String397")
        chkCommandDragToPushEvent.Text = rm.GetString("String104")
        chkCommandDragToPushEvent.Tooltip = rm.GetString("String398")
        ButtonItem87.Text = rm.GetString("String105")
        ButtonItem87.Tooltip = rm.GetString("String399")
        RibbonBar31.Text = rm.GetString("String106")

        btnGrid.Text = rm.GetString("String107")
        btnGrid.Tooltip = rm.GetString("String400")
        LabelItem12.Text = rm.GetString("String108")
        chkSnapToGrid.Text = rm.GetString("String109")
        colourGrid.Text = rm.GetString("String110")

        RibbonBar47.Text = rm.GetString("String111")

        btnScrollingSubpage.Text = rm.GetString("String112")
        btnScrollingSubpage.Tooltip = rm.GetString("String401")

        LabelItem72.Text = rm.GetString("String113")
        LabelItem73.Text = rm.GetString("String114")
        LabelItem74.Text = rm.GetString("String115")
        LabelItem75.Text = rm.GetString("String116")
        chkScrollingSubpage.Text = rm.GetString("String117")

        ButtonItem117.Text = rm.GetString("String118")
        chkScrollShowBars.Text = rm.GetString("String119")
        chkScrollPage.Text = rm.GetString("String120")
        ' Only the tooltip is set for ButtonItem116, so its Text keeps whatever the designer
        ' assigned. The same holds below for ButtonItem115, ButtonItem114, btnClickEditText and
        ' the three alignment buttons.
        ButtonItem116.Tooltip = rm.GetString("String402")

        RibbonBar16.Text = rm.GetString("String121")
        ButtonItem23.Text = rm.GetString("String122")

        LabelItem9.Text = rm.GetString("String123")
        LabelItem45.Text = rm.GetString("String124")
        LabelItem30.Text = rm.GetString("String125")
        LabelItem71.Text = rm.GetString("String126")
        LabelItem65.Text = rm.GetString("String127")
        ButtonItem40.Text = rm.GetString("String128")
        ButtonItem94.Text = rm.GetString("String129")

        RibbonBar7.Text = rm.GetString("String130")

        ButtonItem29.Text = rm.GetString("String131") & " <expand/>"
        ButtonItem29.Tooltip = rm.GetString("String403")
        ButtonItem18.Text = rm.GetString("String132")
        ButtonItem101.Text = rm.GetString("String133")
        btnStretchImage.Text = rm.GetString("String134")
        ButtonItem98.Text = rm.GetString("String135")
        btnMaintainAspectRatio.Text = rm.GetString("String136")
        btnImageOriginalSize.Text = rm.GetString("String137")
        LabelItem18.Text = rm.GetString("String138")
        chkImageRefresh.Text = rm.GetString("String139")
        LabelItem20.Text = rm.GetString("String140")
        ButtonItem115.Tooltip = rm.GetString("String404")

        RibbonBar43.Text = rm.GetString("String141")
        ButtonItem97.Text = rm.GetString("String142")
        LabelItem66.Text = rm.GetString("String143")
        chkFlipImageVertically.Text = rm.GetString("String144")
        LabelItem70.Text = rm.GetString("String145")
        chkGaugeConstantActions.Text = rm.GetString("String146")
        chkGaugeConstantActions.Tooltip = rm.GetString("String405")
        ' chkColorWheelConstantActions reuses exactly the keys of chkGaugeConstantActions
        ' (String146 and String405), so the two checkboxes always show identical text and tooltip.
        chkColorWheelConstantActions.Text = rm.GetString("String146")
        chkColorWheelConstantActions.Tooltip = rm.GetString("String405")

        chkHorizontalGauge.Text = rm.GetString("String147")
        RibbonBar13.Text = rm.GetString("String148")

        ButtonItem38.Text = rm.GetString("String149")
        ButtonItem38.Tooltip = rm.GetString("String406")
        LabelItem13.Text = rm.GetString("String150")
        LabelItem17.Text = rm.GetString("String151")
        ButtonItem64.Text = rm.GetString("String152")
        ComboItem18.Text = rm.GetString("String153")
        ComboItem30.Text = rm.GetString("String154")
        ComboItem31.Text = rm.GetString("String155")
        ComboItem32.Text = rm.GetString("String156")
        ComboItem33.Text = rm.GetString("String157")

        RibbonBar8.Text = rm.GetString("String158")

        ButtonItem30.Text = rm.GetString("String159") & " <expand/>"
        ButtonItem30.Tooltip = rm.GetString("String407")
        ButtonItem114.Tooltip = rm.GetString("String408")
        btnClickEditText.Tooltip = rm.GetString("String409")

        ButtonItem49.Text = rm.GetString("String160")
        LabelItem1.Text = rm.GetString("String161")
        LabelItem2.Text = rm.GetString("String162")
        LabelItem3.Text = rm.GetString("String163")
        colorText.Text = rm.GetString("String164")
        LabelItem19.Text = rm.GetString("String165")

        LabelItem5.Text = rm.GetString("String166")
        btnAlignLeft.Tooltip = rm.GetString("String410")
        btnAlignCenter.Tooltip = rm.GetString("String411")
        btnAlignRight.Tooltip = rm.GetString("String412")

        RibbonBar9.Text = rm.GetString("String167")


        ButtonItem31.Text = rm.GetString("String168")
        ButtonItem31.Tooltip = rm.GetString("String413")
        btnGestureActions.Text = rm.GetString("String169")
        btnGestureActions.Tooltip = rm.GetString("String414")
        btnPushActions.Text = rm.GetString("String170")
        btnPushActions.Tooltip = rm.GetString("String415")
        btnReleaseActions.Text = rm.GetString("String171")
        btnReleaseActions.Tooltip = rm.GetString("String416")
        ' String418 is the tooltip of ButtonItem107, ButtonItem88, ButtonItem60 and, a few lines
        ' down, txtAutoAssignFilter, so all four share one string.
        ButtonItem107.Tooltip = rm.GetString("String418")
        ButtonItem88.Tooltip = rm.GetString("String418")
        ButtonItem60.Tooltip = rm.GetString("String418")

        LabelItem36.Text = rm.GetString("String172")
        LabelItem38.Text = rm.GetString("String173")
        chkDisableButton.Text = rm.GetString("String174")
        LabelItem76.Text = rm.GetString("String175")
        txtAutoAssignFilter.Tooltip = rm.GetString("String418")
        ' StringON and StringOFF are named keys rather than numbered ones. As with the other
        ' combos, only the captions of these two entries change, not their positions.
        ComboItem26.Text = rm.GetString("StringON")
        ComboItem27.Text = rm.GetString("StringOFF")
        RibbonBar14.Text = rm.GetString("String176")


        ButtonItem39.Text = rm.GetString("String177") & " <expand/>"
        ButtonItem39.Tooltip = rm.GetString("String419")
        ButtonItem19.Text = rm.GetString("String178")
        ButtonItem102.Text = rm.GetString("String179")
        btnShowSelectedState.Text = rm.GetString("String180")
        ButtonItem122.Text = rm.GetString("String182")
        LabelItem14.Text = rm.GetString("String183")
        LabelItem15.Text = rm.GetString("String184")
        colHighlightColor.Text = rm.GetString("String185")
        chkPushHighlight.Text = rm.GetString("String186")
        chkDisableDarken.Text = rm.GetString("String187")

        RibbonBar33.Text = rm.GetString("String188")
        ButtonItem37.Text = rm.GetString("String189")
        chkKeyClickSupress.Text = rm.GetString("String190")

        RibbonBar15.Text = rm.GetString("String191")
        ButtonItem45.Text = rm.GetString("String192")
        chkCrestron.Text = rm.GetString("String193")
        chkCrestronRequestFeedback.Text = rm.GetString("String194")
        chkCrestronButtonHold.Text = rm.GetString("String195")
        LabelItem16.Text = rm.GetString("String196")
        LabelItem10.Text = rm.GetString("String197")
        LabelItem32.Text = rm.GetString("String198")
        ' String409 is shared with btnClickEditText's tooltip set earlier, so both edit buttons
        ' show the same tip.
        btnClickEditCrestronJoin.Tooltip = rm.GetString("String409")
        RibbonBar21.Text = rm.GetString("String199")
        ButtonItem48.Text = rm.GetString("String200")
        chkLutron.Text = rm.GetString("String201")
        LabelItem21.Text = rm.GetString("String202")
        LabelItem22.Text = rm.GetString("String203")
        lblLutronButton.Text = rm.GetString("String204")

        RibbonBar29.Text = rm.GetString("String205")
        ButtonItem79.Text = rm.GetString("String206")
        chkRako.Text = rm.GetString("String207")
        LabelItem37.Text = rm.GetString("String208")
        LabelItem39.Text = rm.GetString("String209")
        lblRakoSceneChannel.Text = rm.GetString("String210")
        ComboItem39.Text = rm.GetString("String211")
        ComboItem40.Text = rm.GetString("String212")
        ComboItem41.Text = rm.GetString("String213")
        ComboItem42.Text = rm.GetString("String214")

        RibbonBar37.Text = rm.GetString("String215")
        ButtonItem58.Text = rm.GetString("String216")
        chkLegoolus.Text = rm.GetString("String217")
        LabelItem46.Text = rm.GetString("String218")
        LabelItem47.Text = rm.GetString("String219")

        RibbonBar38.Text = rm.GetString("String220")
        ButtonItem90.Text = rm.GetString("String221")
        chkNuvo.Text = rm.GetString("String222")
        LabelItem48.Text = rm.GetString("String223")
        LabelItem50.Text = rm.GetString("String224")
        LabelItem51.Text = rm.GetString("String225")
        LabelItem49.Text = rm.GetString("String226")

        RibbonBar39.Text = rm.GetString("String227")
        ButtonItem91.Text = rm.GetString("String228")
        chkOpus.Text = rm.GetString("String229")
        LabelItem52.Text = rm.GetString("String230")
        LabelItem53.Text = rm.GetString("String231")
        LabelItem57.Text = rm.GetString("String232")
        LabelItem54.Text = rm.GetString("String233")
        LabelItem55.Text = rm.GetString("String234")
        LabelItem56.Text = rm.GetString("String235")

        RibbonBar40.Text = rm.GetString("String236")
        ButtonItem92.Text = rm.GetString("String237")
        chkSystemlineController.Text = rm.GetString("String238")
        LabelItem64.Text = rm.GetString("String239")
        LabelItem59.Text = rm.GetString("String240")
        LabelItem61.Text = rm.GetString("String241")

        RibbonBar41.Text = rm.GetString("String242")
        ButtonItem93.Text = rm.GetString("String243")
        chkSystemlineMusicServer.Text = rm.GetString("String244")
        LabelItem63.Text = rm.GetString("String245")
        LabelItem58.Text = rm.GetString("String246")
        LabelItem62.Text = rm.GetString("String247")
        LabelItem60.Text = rm.GetString("String248")

        RibbonBar44.Text = rm.GetString("String249")
        ButtonItem104.Text = rm.GetString("String250")
        chkLegrand.Text = rm.GetString("String251")
        LabelItem68.Text = rm.GetString("String252")
        btnLegrandConfig.Text = rm.GetString("String253")

        RibbonBar45.Text = rm.GetString("String254")
        ButtonItem106.Text = rm.GetString("String255")
        chkCBusLighting.Text = rm.GetString("String256")
        LabelItem67.Text = rm.GetString("String257")
        LabelItem69.Text = rm.GetString("String258")
        ComboItem92.Text = rm.GetString("String259")
        ComboItem93.Text = rm.GetString("String260")

        RibbonBar35.Text = rm.GetString("String261")
        ButtonItem86.Text = rm.GetString("String262")
        LabelItem43.Text = rm.GetString("String263")
        chkWebViewRefreshPageLoad.Text = rm.GetString("String264")
        chkLocalWebViewFile.Text = rm.GetString("String265")
        LabelItem44.Text = rm.GetString("String266")
        chkWebViewDisbaleUI.Text = rm.GetString("String267")

        RibbonBar10.Text = rm.GetString("String268")
        ButtonItem33.Text = rm.GetString("String269")
        ' LabelItem6 takes String276, the same key assigned to LabelItem28 a few lines down, so
        ' these two labels always read the same.
        LabelItem6.Text = rm.GetString("String276")
        LabelItem25.Text = rm.GetString("String271")
        LabelItem26.Text = rm.GetString("String272")
        LabelItem7.Text = rm.GetString("String273")
        chkUDP.Text = rm.GetString("String274")
        LabelItem27.Text = rm.GetString("String275")
        LabelItem28.Text = rm.GetString("String276")
        ' String277 is used again near the end for LabelItem78, so that label mirrors this one.
        LabelItem29.Text = rm.GetString("String277")
        chkmaintainConnection.Text = rm.GetString("String278")
        chkDisconnectAfterEachCommand.Text = rm.GetString("String279")
        LabelItem31.Text = rm.GetString("String280")
        ButtonItem112.Tooltip = rm.GetString("String281")
        ButtonItem113.Tooltip = rm.GetString("String282")
        ' String283 also supplies ButtonItem132's tooltip further down.
        ButtonItem111.Tooltip = rm.GetString("String283")
        ButtonItem109.Tooltip = rm.GetString("String284")
        ButtonItem110.Tooltip = rm.GetString("String285")
        ComboItem23.Text = rm.GetString("String286")
        ComboItem24.Text = rm.GetString("String287")
        ComboItem25.Text = rm.GetString("String288")
        ComboItem38.Text = rm.GetString("String289")
        ComboItem51.Text = rm.GetString("String290")
        ComboItem52.Text = rm.GetString("String291")
        ComboItem53.Text = rm.GetString("String292")
        ComboItem54.Text = rm.GetString("String293")
        ComboItem55.Text = rm.GetString("String294")
        ComboItem77.Text = rm.GetString("String295")
        ComboItem91.Text = rm.GetString("String296")
        ComboItem94.Text = rm.GetString("String297")
        ' These three keys come from a much higher numbered range than their neighbours. Key
        ' numbers imply no order; each is only a name passed to rm.GetString.
        ComboItem105.Text = rm.GetString("String1175")
        ComboItem106.Text = rm.GetString("String1176")
        ComboItem107.Text = rm.GetString("String1177")

        RibbonBar11.Text = rm.GetString("String298")
        ' This block (String298 to String301) is repeated key for key for RibbonBar55,
        ' ButtonItem134 and LabelItem81 below, so both groups read the same.
        ButtonItem34.Text = rm.GetString("String299")
        LabelItem11.Text = rm.GetString("String300")
        ButtonItem34.Tooltip = rm.GetString("String301")

        'feedback
        RibbonBar36.Text = rm.GetString("String302")
        btnFeedbackConfigure.Text = rm.GetString("String303")
        btnFeedbackConfigure.Tooltip = rm.GetString("String304")

        'Processor links panel
        RibbonBar57.Text = rm.GetString("String305")
        ButtonItem137.Text = rm.GetString("String306")
        ButtonItem137.Tooltip = rm.GetString("String307")
        chkProcessorLink.Text = rm.GetString("String308")
        chkProcessorLinkRouteCommands.Text = rm.GetString("String310")
        ButtonItem138.Text = rm.GetString("String311")
        ButtonItem138.Tooltip = rm.GetString("String312")

        RibbonBar24.Text = rm.GetString("String313")
        ' "Delete" is also the caption key of ButtonItem135 further down, so both buttons show the
        ' same word.
        ButtonItem62.Text = rm.GetString("Delete")
        ButtonItem62.Tooltip = rm.GetString("String315")

        ' "Save" serves both as this group caption and as ButtonItem120's caption below.
        RibbonBar42.Text = rm.GetString("Save")
        ButtonItem32.Text = rm.GetString("String314")
        ButtonItem32.Tooltip = rm.GetString("String316")

        RibbonBar17.Text = rm.GetString("String317")
        ButtonItem59.Text = rm.GetString("String318")

        RibbonBar19.Text = rm.GetString("String319")
        ButtonItem50.Tooltip = rm.GetString("String320")
        ButtonItem53.Tooltip = rm.GetString("String321")
        ButtonItem51.Tooltip = rm.GetString("String322")
        ButtonItem54.Tooltip = rm.GetString("String323")
        ButtonItem52.Tooltip = rm.GetString("String324")
        ButtonItem55.Tooltip = rm.GetString("String325")
        ButtonItem56.Tooltip = rm.GetString("String326")
        ButtonItem57.Tooltip = rm.GetString("String327")
        ButtonItem73.Tooltip = rm.GetString("String328")
        ButtonItem74.Tooltip = rm.GetString("String329")

        RibbonBar22.Text = rm.GetString("String330")
        ButtonItem61.Text = rm.GetString("Copy")
        ButtonItem61.Tooltip = rm.GetString("String332")

        RibbonBar48.Text = rm.GetString("String331")
        ButtonItem120.Text = rm.GetString("Save")

        RibbonBar18.Text = rm.GetString("String333")
        ButtonItem42.Text = rm.GetString("String334")
        LabelItem23.Text = rm.GetString("Flag")
        LabelItem24.Text = rm.GetString("Transition")
        ButtonItem68.Text = rm.GetString("Advanced")
        ' The five entries of this combo use descriptive keys instead of numbered ones. Only their
        ' captions change, so their order in the list stays fixed.
        ComboItem20.Text = rm.GetString("frombelow")
        ComboItem34.Text = rm.GetString("fromabove")
        ComboItem35.Text = rm.GetString("fromleft")
        ComboItem36.Text = rm.GetString("fromright")
        ComboItem37.Text = rm.GetString("appear")

        RibbonBar53.Text = rm.GetString("String335")
        ButtonItem128.Text = rm.GetString("String270")
        chkProcessorVariableStore.Text = rm.GetString("String336")

        LabelItem79.Text = rm.GetString("String337")
        ' Both labels take the "IPAddress" key and always display the same text.
        LabelItem80.Text = rm.GetString("IPAddress")
        LabelItem77.Text = rm.GetString("IPAddress")


        ButtonItem139.Tooltip = rm.GetString("String338")
        ButtonItem132.Tooltip = rm.GetString("String283")
        RibbonBar55.Text = rm.GetString("String298")
        ButtonItem134.Text = rm.GetString("String299")
        LabelItem81.Text = rm.GetString("String300")
        ButtonItem134.Tooltip = rm.GetString("String301")
        RibbonBar54.Text = rm.GetString("String339")
        ButtonItem133.Text = rm.GetString("String340")
        ButtonItem133.Tooltip = rm.GetString("String341")

        RibbonBar58.Text = rm.GetString("String342")
        ButtonItem142.Text = rm.GetString("String343")
        ButtonItem142.Tooltip = rm.GetString("String344")
        ButtonItem145.Text = rm.GetString("String345")
        ButtonItem145.Tooltip = rm.GetString("String346")

        RibbonBar59.Text = rm.GetString("String347")
        ButtonItem100.Text = rm.GetString("String348")
        ButtonItem100.Tooltip = rm.GetString("String349")
        ButtonItem44.Text = rm.GetString("String350")
        ButtonItem44.Tooltip = rm.GetString("String351")

        ' The caption key here is "Remove", while the button below uses "Delete", the same key
        ' given to ButtonItem62.
        RibbonBar56.Text = rm.GetString("Remove")
        ButtonItem135.Text = rm.GetString("Delete")
        ButtonItem135.Tooltip = rm.GetString("String352")

        'Retina support
        chkRetina.Text = rm.GetString("String420")

        lblPreviewText.Text = rm.GetString("String54")
        ' These controls get their tips through ToolTip1.SetToolTip rather than a Tooltip
        ' property. SetToolTip replaces any tip already registered for a control, so calling this
        ' method again does not stack tips.
        ToolTip1.SetToolTip(bntRefreshObjectTree, rm.GetString("String55"))
        ToolTip1.SetToolTip(Button3, rm.GetString("String75"))
        ToolTip1.SetToolTip(Button4, rm.GetString("String76"))
        ButtonItem96.Text = rm.GetString("String1143")
        ButtonItem96.Tooltip = rm.GetString("String1144")

        ToolTip1.SetToolTip(Button2, rm.GetString("String1021"))
        ToolTip1.SetToolTip(Button1, rm.GetString("String1022"))

        ' The title is assigned rather than appended, so each call starts from the base string.
        ' For example, with String1003 returning "Editor" and CURRENT_VERSION printing as 2.5, the
        ' title becomes "Editor v2.5".
        RibbonControl1.TitleText = rm.GetString("String1003") & " v" & CURRENT_VERSION.ToString
        ' Or does not short-circuit, so all three flags are evaluated. If any is True, a space and
        ' String1005 are appended, turning "Editor v2.5" into "Editor v2.5 " followed by that
        ' string. Because the line above resets the title, repeated calls add the suffix only
        ' once.
        If PRO_VERSION Or TRIAL_VERSION Or DEBUG_VERSION Then
            RibbonControl1.TitleText = RibbonControl1.TitleText & " " & rm.GetString("String1005")
        End If

        ' These last two assignments still precede the layout pass below, which is the one
        ' ordering rule the text assignments must keep.
        chkStatusBarLight.Text = rm.GetString("String1145")
        LabelItem78.Text = rm.GetString("String277")

        ' New captions change the widths the bars need, and RecalcLayout makes each listed bar
        ' re-measure its items with the current text. Only the bars named here are recalculated,
        ' so a newly added bar is covered by this pass only if a line for it is added here.
        RibbonBar20.RecalcLayout()
        RibbonBar30.RecalcLayout()
        RibbonBar50.RecalcLayout()
        RibbonBar2.RecalcLayout()
        RibbonBar1.RecalcLayout()
        RibbonBar12.RecalcLayout()
        RibbonBar23.RecalcLayout()
        RibbonBar26.RecalcLayout()
        RibbonBar32.RecalcLayout()
        RibbonBar27.RecalcLayout()
        RibbonBar46.RecalcLayout()
        RibbonBar49.RecalcLayout()
        RibbonBar51.RecalcLayout()
        RibbonBar52.RecalcLayout()
        ' Repaints the panel after its bars have been re-laid out; it has to follow the
        ' RecalcLayout calls to draw the new sizes.
        RibbonPanel1.Refresh()

        ' Shrinking and then restoring the width by one leaves the size unchanged but puts the
        ' form through two resizes, prompting another layout with the new text. It is skipped when
        ' the window is maximized, so a maximized form's size is never touched.
        If Me.WindowState <> FormWindowState.Maximized Then
            Me.Width -= 1
            Me.Width += 1
        End If

        ' A final repaint of the whole form once all text and layout changes are done.
        Me.Refresh()

    End Sub

End Class
