' Records one navigation step: the date range and time interval shown, the document type, the
' action that produced it and the time it was added to history. It serves the range and interval
' through IHasNavigationData. Duration, StartDate and a readable Title are derived from the stored
' range.
Imports Valmelor.Bio


Namespace Documents
<Serializable()> _
Friend Class NavigationItem
    Implements IHasNavigationData

#Region " Initialization "

    ''' <summary>
    ''' Stores the DateRange as passed, and Navigation always passes a freshly built one.
    ''' TimeCreated is not set here, so it stays at its default until AddToHistory assigns it.
    ''' </summary>
    Friend Sub New(ByVal aDateRange As DateRange, ByVal aTimeInterval As TimeSpan, _
                   ByVal aDocumentType As DocType, ByVal aNavigationAction As NavigationAction)
        _daterange = aDateRange
        _timeinterval = aTimeInterval
        _documenttype = aDocumentType
        _navigationaction = aNavigationAction

    End Sub
#End Region
#Region " Properties "

    Friend Property DateRange() As Bio.DateRange Implements IHasNavigationData.DateRange
        Get
            Return _daterange
        End Get
        Set(ByVal Value As Bio.DateRange)
            _daterange = Value
        End Set
    End Property
    ''' <summary>
    ''' The constructor shown is the only one, so it always overwrites both of these field
    ''' initializers.
    ''' </summary>
    Private _daterange As New DateRange

    Friend Property TimeInterval() As TimeSpan Implements IHasNavigationData.TimeInterval
        Get
            Return _timeinterval
        End Get
        Set(ByVal Value As TimeSpan)
            _timeinterval = Value
        End Set
    End Property
    Private _timeinterval As New TimeSpan

    Friend Property DocumentType() As DocType
        Get
            Return _documenttype
        End Get
        Set(ByVal value As DocType)
            _documenttype = value
        End Set
    End Property
    Private _documenttype As DocType

    Friend Property NavigationAction() As NavigationAction
        Get
            Return _navigationaction
        End Get
        Set(ByVal value As NavigationAction)
            _navigationaction = value
        End Set
    End Property
    Private _navigationaction As NavigationAction

    Friend Property TimeCreated() As Date
        Get
            Return _timecreated
        End Get
        Set(ByVal value As Date)
            _timecreated = value
        End Set
    End Property
    Private _timecreated As Date

    Friend ReadOnly Property Duration() As TimeSpan
        Get
            Return _daterange.Length
        End Get
    End Property

    Friend ReadOnly Property StartDate() As Date
        Get
            Return _daterange.StartDate
        End Get
    End Property

    Friend ReadOnly Property Title() As String
        Get
            ' Each action names the setting that changed. The two start-date actions show the new
            ' start, ChangeDuration shows the range length, ChangeTimeInterval shows the interval
            ' and Zoom shows the full range. Dates use the LocFormatDateTimeShort format from
            ' My.Settings.
            Select Case _navigationaction
                Case NavigationAction.ChangeView
                    Return "Change View to " & _documenttype.ToString
                Case NavigationAction.ChangeStartDate
                    Return "Change Start Date to " & _
                        Format(_daterange.StartDate, My.Settings.LocFormatDateTimeShort)
                Case NavigationAction.AutoNav
                    Return "Auto-Navigate to " & _
                        Format(_daterange.StartDate, My.Settings.LocFormatDateTimeShort)
                Case NavigationAction.ChangeDuration
                    Return "Change Duration to " & _
                        GetTimeSpanText(_daterange.Length, True, True, True, True, True)
                Case NavigationAction.ChangeTimeInterval
                    Return "Change Time Interval to " & _
                        GetTimeSpanText(_timeinterval, True, True, True, True, True)
                Case NavigationAction.Zoom
                    Return "Zoom to " & _
                          Format(_daterange.StartDate, My.Settings.LocFormatDateTimeShort) & " - " & _
                          Format(_daterange.EndDate, My.Settings.LocFormatDateTimeShort)
                ' Any other action falls back to the start and end dates joined by " - ", then " @
                ' " and the interval text. This includes the None that SharedInfo gives the first
                ' history entry.
                Case Else
                    Return Format(_daterange.StartDate, My.Settings.LocFormatDateTimeShort) & " - " & _
                          Format(_daterange.EndDate, My.Settings.LocFormatDateTimeShort) & " @ " & _
                          GetTimeSpanText(_timeinterval, True, True, True, True, True)
            End Select
        End Get
    End Property

#End Region

End Class
End Namespace
