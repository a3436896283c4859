' Holds two small value holders: a pair of moments with a derived length, and a pair of doubles
' that can report whether they coincide. Neither type checks that the start comes before the end
' or that the lower bound is below the upper.
Imports System.Math

#Region "Imports"
Imports System
Imports System.Management
Imports System.ComponentModel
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
#End Region

Namespace Bio
#Region "Classes"

<Serializable()> Class DateRange
    Private _startdate As DateTime
    Private _enddate As DateTime

    Sub New()
        _startdate = Now()
        ' Now is read once per field, so the default window runs from construction time to about
        ' fifty days later, and the two readings may differ by a tick.
        _enddate = DateAdd(DateInterval.Day, 50, Now)
    End Sub

    Sub New(ByVal vStartDate As DateTime, ByVal vEndDate As DateTime)
        _startdate = vStartDate
        _enddate = vEndDate
    End Sub

    Property StartDate() As DateTime
        Get
            Return _startdate
        End Get
        Set(ByVal Value As DateTime)
            _startdate = Value
        End Set
    End Property

    Property EndDate() As DateTime
        Get
            Return _enddate
        End Get
        Set(ByVal Value As DateTime)
            _enddate = Value
        End Set
    End Property

    ReadOnly Property Length() As TimeSpan
        Get
            ' Length counts whole seconds between the two moments, dropping any fraction, and Abs
            ' keeps it positive when the end precedes the start; start 10:00:00 and end 09:58:30
            ' give DateDiff -90, which becomes a TimeSpan of 00:01:30.
            Return New TimeSpan(0, 0, Abs(DateDiff(DateInterval.Second, _startdate, _enddate)))
        End Get
    End Property

End Class
#End Region

#Region "Structures"
Structure Range
    Dim LowerBound As Double
    Dim UpperBound As Double

    Sub New(ByVal LB As Double, ByVal UB As Double)
        LowerBound = LB
        UpperBound = UB
    End Sub

    ReadOnly Property ZeroRange() As Boolean
        Get
            Try
                ' The bounds are compared exactly, so 1.0 and 1.0000001 are not a zero range.
                Return LowerBound = UpperBound

            Catch
                Return False
            End Try
        End Get
    End Property

End Structure
#End Region
End Namespace
