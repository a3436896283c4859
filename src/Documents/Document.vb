' Base class for the program's document views: a borderless user control that builds cycle,
' activity and time-interval data into a shared SharedInfo object and relays that object's
' presentation change events as its own. The constructor that takes a SharedInfo stores it and the
' need flags, subscribes to four Presentation events, then builds the data at once. Commit
' rebuilds the data later and announces DataChanged. Derived classes supply saving, copying and
' the Can* capability checks. A discarded view should call RemoveBaseHandlers, because until then
' the Presentation's events hold references to this control.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Namespace Documents
<Serializable()> _
Friend MustInherit Class Document
    Inherits UserControl

    ''' <summary>
    ''' These flags are set only by the constructor and choose what BuildData computes. Activities
    ''' and time-interval data are built only when _needdata is also True.
    ''' </summary>
    Private _needdata As Boolean = True
    Private _sharedinfo As SharedInfo
    Private _needactivitiesdata As Boolean = False
    Private _needtidata As Boolean = False

    ''' <summary>
    ''' The date and profile of the item the user picked. The property setters change them without
    ''' notice, whereas SetActiveItem also raises ActiveItemChanged.
    ''' </summary>
    Private _activedate As Date
    Private _activeprofileid As Integer
    ''' <summary>
    ''' These events take no arguments. DataChanged, PresentationChanged, ValuePresentationChanged
    ''' and CalendarViewTypeChanged are relayed from SharedInfo.Presentation, and Commit also raises
    ''' DataChanged. StartDateChanged and ActiveItemChanged come only from RaiseStartDateChanged and
    ''' SetActiveItem.
    ''' </summary>
    Friend Delegate Sub DataChangedEventHandler()
    Friend Event DataChanged As DataChangedEventHandler
    Friend Delegate Sub PresentationChangedEventHandler()
    Friend Event PresentationChanged As PresentationChangedEventHandler
    Friend Delegate Sub StartDateChangedEventHandler()
    Friend Event StartDateChanged As StartDateChangedEventHandler
    Friend Delegate Sub ValuePresentationChangedEventHandler()
    Friend Event ValuePresentationChanged As ValuePresentationChangedEventHandler
    Friend Delegate Sub CalendarViewTypeChangedEventHandler()
    Friend Event CalendarViewTypeChanged As CalendarViewTypeChangedEventHandler
    Friend Delegate Sub ActiveItemChangedEventHandler()
    Friend Event ActiveItemChanged As ActiveItemChangedEventHandler

    ''' <summary>
    ''' Shared by every Document instance and keyed by the exact file name string, so each distinct
    ''' name creates one Cursor that is kept for the life of the program.
    ''' </summary>
    Private Shared _cursors As New Dictionary(Of String, Cursor)

    ''' <summary>
    ''' A cursor file under Graphics\UI\cursors, loaded once and kept for every view that shows it.
    ''' The Cursor constructor throws if the file is missing.
    ''' </summary>
    Protected Shared Function FileCursor(ByVal aFile As String) As Cursor
        If Not _cursors.ContainsKey(aFile) Then _cursors.Add(aFile, New Cursor(Application.StartupPath & "\Graphics\UI\cursors\" & aFile))
        Return _cursors(aFile)
    End Function

    Friend MustOverride Sub Save()
    Public Overridable Sub Reset3DView()
    End Sub
    Friend MustOverride Sub Copy()
    Friend MustOverride Function CanSave() As Boolean
    Friend MustOverride Function CanPrint() As Boolean
    Friend MustOverride Function CanCopy() As Boolean
    Friend MustOverride Function CanPrintPreview() As Boolean

    ''' <summary>
    ''' Leaves SharedInfo unset, subscribes to nothing and builds no data. SharedInfo must be
    ''' assigned before Commit is called, because BuildData reads it whenever NeedData is True,
    ''' which is the default here.
    ''' </summary>
    Friend Sub New()
        CommonInit()
    End Sub

    Friend Sub New(ByVal aSharedInfo As SharedInfo, Optional ByVal aNeedData As Boolean = True, Optional ByVal aNeedActivitiesData As Boolean = False, Optional ByVal aNeedTIData As Boolean = False)
        CommonInit()
        _sharedinfo = aSharedInfo
        _needdata = aNeedData
        _needactivitiesdata = aNeedActivitiesData
        _needtidata = aNeedTIData
        ' Each relay attaches to the Presentation that SharedInfo holds now. If SharedInfo is
        ' replaced later, RemoveBaseHandlers works on the new object's Presentation instead.
        AddHandler _sharedinfo.Presentation.DataChanged, AddressOf RaiseDataChanged
        AddHandler _sharedinfo.Presentation.PresentationChanged, AddressOf RaisePresentationChanged
        AddHandler _sharedinfo.Presentation.ValuePresentationChanged, AddressOf RaiseValuePresentationChanged
        AddHandler _sharedinfo.Presentation.CalendarViewTypeChanged, AddressOf RaiseCalendarViewTypeChanged
        Init()
    End Sub

    Private Sub CommonInit()
        Me.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Mono's Control.DrawToBitmap paints the control alone, so the view's controls, which fill
    ''' it, are drawn over it from the back one to the front one.
    ''' </summary>
    Friend Shadows Sub DrawToBitmap(ByVal aBitmap As Drawing.Bitmap, ByVal aTargetBounds As Drawing.Rectangle)
        ' Shadows hides the base method rather than overriding it, so this version runs only when
        ' the call goes through a reference typed as Document.
        MyBase.DrawToBitmap(aBitmap, aTargetBounds)
        For i As Integer = Controls.Count - 1 To 0 Step -1
            If Controls(i).Visible Then Controls(i).DrawToBitmap(aBitmap, aTargetBounds)
        Next
    End Sub

    Friend ReadOnly Property HasCyclesData() As Boolean
        Get
            Return DocType <> Bio.DocType.ThreatsOpportunities
        End Get
    End Property

    ''' <summary>
    ''' Calendar, Timeline, Report and Text documents follow the presentation's ActivitiesData
    ''' switch; every other document type reports False.
    ''' </summary>
    Friend ReadOnly Property HasActivitiesData() As Boolean
        Get
            Select Case DocType
                Case Bio.DocType.Calendar, Bio.DocType.Timeline, Bio.DocType.Report, Bio.DocType.Text
                    Return SharedInfo.Presentation.ActivitiesData
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Moon data can be True only for Calendar documents, and then it follows the presentation's
    ''' MoonData switch.
    ''' </summary>
    Friend ReadOnly Property HasMoonData() As Boolean
        Get
            Select Case DocType
                Case Bio.DocType.Calendar
                    Return SharedInfo.Presentation.MoonData
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Friend Property ActiveDate() As Date
        Get
            Return _activedate
        End Get
        Set(ByVal Value As Date)
            _activedate = Value
        End Set
    End Property

    Friend Property ActiveProfileID() As Integer
        Get
            Return _activeprofileid
        End Get
        Set(ByVal Value As Integer)
            _activeprofileid = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets both fields before raising the event, so handlers read the new date and profile
    ''' together.
    ''' </summary>
    Friend Sub SetActiveItem(ByVal aDate As Date, ByVal aProfileID As Integer)
        _activedate = aDate
        _activeprofileid = aProfileID
        RaiseEvent ActiveItemChanged()
    End Sub

    Friend Sub RaiseStartDateChanged()
        RaiseEvent StartDateChanged()
    End Sub

    Private Sub RaiseDataChanged()
        RaiseEvent DataChanged()
    End Sub

    Private Sub RaisePresentationChanged()
        RaiseEvent PresentationChanged()
    End Sub

    Private Sub RaiseValuePresentationChanged()
        RaiseEvent ValuePresentationChanged()
    End Sub

    Private Sub RaiseCalendarViewTypeChanged()
        RaiseEvent CalendarViewTypeChanged()
    End Sub

    Sub Init()
        BuildData()
    End Sub

    ''' <summary>
    ''' The control stays disabled while shared data is rebuilt and DataChanged handlers run. If
    ''' BuildData throws, Enabled stays False.
    ''' </summary>
    Friend Sub Commit()
        Me.Enabled = False
        BuildData()
        RaiseEvent DataChanged()
        Me.Enabled = True
    End Sub

    Friend ReadOnly Property NeedData() As Boolean
        Get
            Return _needdata
        End Get
    End Property

    Friend ReadOnly Property NeedActivitiesData() As Boolean
        Get
            Return _needactivitiesdata
        End Get
    End Property

    Friend ReadOnly Property NeedTimeIntervalData() As Boolean
        Get
            Return _needtidata
        End Get
    End Property

    Friend Property SharedInfo() As SharedInfo
        Get
            Return _sharedinfo
        End Get
        Set(ByVal Value As SharedInfo)
            _sharedinfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Cycles data is built first and activities data next, because BuildTimeIntervalsData takes
    ''' both. When NeedActivitiesData is False, the ActivitiesData already in SharedInfo is left
    ''' unchanged and is still passed on to the time-interval build.
    ''' </summary>
    Private Sub BuildData()
        If _needdata Then
            _sharedinfo.Data.CyclesData = Bio.Core.BuildCyclesData(_sharedinfo.Series, _sharedinfo.TimeInterval)
            If _needactivitiesdata Then
                If _sharedinfo.Presentation.ActivitiesData Then
                    _sharedinfo.Data.ActivitiesData = Bio.Core.BuildActivitiesData(_sharedinfo.Series.ProfilesKeys, _sharedinfo.ActivitiesKeys, _sharedinfo.DateRange, _sharedinfo.TimeInterval)
                Else
                    _sharedinfo.Data.ActivitiesData = Nothing
                End If
            End If
            If _needtidata Then
                ' Built for the profile under the first series key, so Series.ProfilesKeys must
                ' hold at least one entry.
                _sharedinfo.Data.TimeIntervalsData = Bio.Core.BuildTimeIntervalsData(_sharedinfo.Series, _sharedinfo.Data.CyclesData, _sharedinfo.Data.ActivitiesData, _sharedinfo.TimeInterval, vProfiles.Item(_sharedinfo.Series.ProfilesKeys(0)))
            Else
                _sharedinfo.Data.TimeIntervalsData = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Graph for every instance. HasCyclesData, HasActivitiesData and HasMoonData all
    ''' branch on this value.
    ''' </summary>
    Friend ReadOnly Property DocType() As Bio.DocType
        Get
            Return Bio.DocType.Graph
        End Get
    End Property

    ''' <summary>
    ''' One color per cycle, in series order. With CyclesCount 3 the array has indices 0 to 2. With
    ''' CyclesCount 0 it is declared as Result(-1), an empty array, and the loop does not run.
    ''' </summary>
    Friend Function GetChartColors() As Color()
        Dim iIndex As Integer
        Dim Result(SharedInfo.Series.CyclesCount - 1) As Color
        For iIndex = 0 To UBound(Result)
            Result(iIndex) = SharedInfo.Series.Item(iIndex).Cycle.Color
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Detaches from the Presentation of the SharedInfo held at call time. Calling it twice does no
    ''' harm, because RemoveHandler ignores a handler that is not attached.
    ''' </summary>
    Friend Sub RemoveBaseHandlers()
        RemoveHandler _sharedinfo.Presentation.DataChanged, AddressOf RaiseDataChanged
        RemoveHandler _sharedinfo.Presentation.PresentationChanged, AddressOf RaisePresentationChanged
        RemoveHandler _sharedinfo.Presentation.ValuePresentationChanged, AddressOf RaiseValuePresentationChanged
        RemoveHandler _sharedinfo.Presentation.CalendarViewTypeChanged, AddressOf RaiseCalendarViewTypeChanged
    End Sub

End Class
End Namespace
