#Region " Using "

Imports Microsoft.VisualBasic
Imports System.Management
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class fMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Container for the non-visual components the designer creates with this form, such as the
    ''' timers and image lists. In the usual designer pattern it is disposed together with the form,
    ''' so a component created in code and not added to it has to be disposed separately.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#Region " Componentes "

    Friend WithEvents bTutorialReset As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents tigview As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents RibbonPanel4 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents tbBehavior As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents DdtiSelector1 As DDTISelector
    Friend WithEvents ItemContainer29 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bToolOIC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bHelpAbout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents b2TrayAbout As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bMoreLics As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWeb As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWebHomepage As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWebRequestFeature As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWebUpdates As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWebSupport As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bWebUpgrade As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Tabs As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' Controls placed on the shared controls page show on every tab of Tabs, not only on the
    ''' selected one. A control meant for a single tab belongs on that tab's own page.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents bNewCycBig As DevComponents.DotNetBar.ButtonItem

#End Region

#Region " Selectores "
    ''' <summary>
    ''' These are plain Friend fields without WithEvents, so no Handles clause can target them.
    ''' Their events have to be connected with AddHandler. When a selector is replaced, its handlers
    ''' need RemoveHandler, or the old instance keeps calling into this form whenever it raises an
    ''' event.
    ''' </summary>
    Friend cProfileSelector As ProfileSelector
    Friend cCycleSelector As CycleSelector
    Friend cActivitySelector As ActivitySelector
#End Region


    ' Flag (para evitar un problema de sincronización en la actualización del NavBar cuando el usuario hace clic en un botón)
    Friend settingNavValue As Boolean
    ' Button clicado del NavBar
    Private currentnavbarbutton As String
    ' INICIO - Declaraciones para el 'General_Form_State_Manager'
    Private _loading As Boolean
    Private _shown As Boolean
    ' FIN - Declaraciones para el 'General_Form_State_Manager'

    ' INICIO - Declaraciones para el 'fMain_State_Manager'
    Private _ToolbarsDisplayed As Boolean
    Private _ToolbarsDisplayedOri As Boolean
    ''' <summary>
    ''' Boolean fields start as False. Until assigned, the state manager reads the display area as
    ''' not maximised, and through _ToolbarsDisplayed the toolbars as not displayed.
    ''' </summary>
    Private _DisplayAreaMaximized As Boolean

    ''' <summary>
    ''' The four state arrays are declared without bounds, so each is Nothing until it is ReDim'd.
    ''' Reading an element or its Length before then throws NullReferenceException. ReDim without
    ''' Preserve also clears every value already stored, so resizing them after they hold toolbar or
    ''' pane state loses that state.
    ''' </summary>
    Private _ToolbarsState() As Boolean
    Private _ToolbarsRowPosition() As Integer
    Private _ToolbarsColPosition() As Integer
    Private _PanesState() As Boolean
    ' FIN - Declaraciones para el 'fMain_State_Manager'

    ' Última vista accedida
    Private _ActiveDocumentItem As Documents.Item

    ' tooltips calendario:
    ' Declaraciones:
    Private _tiptimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Integer counters like this one and _tooltiptimercounter start at 0. With integer overflow
    ''' checks on, which is the Visual Basic default, incrementing past 2,147,483,647 throws
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Private _tiptimervar As Integer
    ''' <summary>
    ''' Point is a structure, so this field can never be Nothing and starts as (0, 0). That is also
    ''' a valid position, so the default cannot tell "never set" apart from a real location at the
    ''' origin.
    ''' </summary>
    Private _tiplocation As System.Drawing.Point
    ''' <summary>
    ''' Long rather than Integer, so it reaches 9,223,372,036,854,775,807. Copying it into an
    ''' Integer throws OverflowException once the value passes 2,147,483,647.
    ''' </summary>
    Private _tipshowtime As Long
    ' Fin Declaraciones

    ' Alert SuperTooltip (used by the Alert timer)
    Private _tacnt As Integer

    ' NI Tips
    Private _NITipTitle, _NITip As String

    ' NI Autoupdate Status
    Private _NIStatusUpdateMinutes, _NIStatusUpdateCount As Integer

    ' Is minimized to the tray?
    Private _IsMinimizedToTray As Boolean

    ' Autonav counter
    Private _autonavcnt As Integer

    ' Active View Information
    Private _ActiveDocumentInfo As ActiveDocumentInfo

    ' Minimized/Maximizaded Docs Treatment
    Private _LastMouseOverTab As DevComponents.DotNetBar.TabItem
    Private _tooltiptimercounter As Integer
    ''' <summary>
    ''' Only declared here, so it stays Nothing until a New Dictionary is assigned. With the default
    ''' comparer the String keys are case-sensitive, so "Graph" and "graph" are two entries. Add
    ''' throws ArgumentException on a duplicate key and ArgumentNullException on a Nothing key,
    ''' while the indexer replaces an existing entry. Reading a missing key through the indexer
    ''' throws KeyNotFoundException, so TryGetValue or ContainsKey is needed when a key may be
    ''' absent. Image is IDisposable, and removing or replacing an entry does not dispose the old
    ''' image.
    ''' </summary>
    Private _tooltipimages As New Dictionary(Of String, Image)

    ' LastMouseOveredOverView
    Private _LastADID As String

    ' Viewns count
    Private _OpenDocsCount As Integer

    'Mantiene registro del último documento activo de Valmelor
    Private _lastdoc As Documents.Document

    ' Estilo selector de vistas
    Private _TitleStyle, _BackStyle, _TitleStyleMO, _BackStyleMO As DevComponents.DotNetBar.ElementStyle

    ' Variables usadas zoom, tI, duración
    Private _UpdatingEndDateUI, _UpdatingDurationUI, _UpdatingTimeIntervalUI, _UpdatingZoomUI As Boolean

    ' Para mantener el previous state de la ventana principal
    Private _prevstate As FormWindowState


End Class
