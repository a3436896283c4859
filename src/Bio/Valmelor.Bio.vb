' Declares a contract for navigation settings, a date range plus a time step, and a serializable
' structure that meets it by simply storing the two values. Because NavigationData is a value
' type, each copy has its own interval, but copies share the same DateRange object.
#Region "Imports"
Imports System
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices

Imports Microsoft.Win32
Imports Infragistics.Win.UltraChart.Resources.Appearance
Imports Infragistics.Win.UltraChart.Data
Imports Infragistics.Win.UltraChart.Resources
Imports Infragistics.Win.UltraChart.Core.Primitives
Imports Infragistics.Win.UltraChart.Core.Layers
Imports Infragistics.Win.UltraChart.Shared.Styles
Imports System.Web.Mail

Imports Valmelor.PrefKeys
#End Region


Namespace Bio

Interface IHasNavigationData
    Property DateRange() As DateRange
    Property TimeInterval() As TimeSpan
End Interface

#Region "Structures"
    <Serializable()> Structure NavigationData
        Implements IHasNavigationData

        ''' <summary>
        ''' A default NavigationData has a zero interval and a DateRange of Nothing until a value is
        ''' assigned.
        ''' </summary>
        Dim _timeinterval As TimeSpan
        Dim _daterange As DateRange
        Property DateRange() As DateRange Implements IHasNavigationData.DateRange
            Get
                Return _daterange
            End Get
            Set(ByVal value As DateRange)
                _daterange = value
            End Set
        End Property
        Property TimeInterval() As TimeSpan Implements IHasNavigationData.TimeInterval
            Get
                Return _timeinterval
            End Get
            Set(ByVal value As TimeSpan)
                _timeinterval = value
            End Set
        End Property
        Sub New(ByVal D As DateRange, ByVal TI As TimeSpan)
            _timeinterval = TI
            _daterange = D
        End Sub

    End Structure
#End Region

Namespace StartupInterface

End Namespace

End Namespace
