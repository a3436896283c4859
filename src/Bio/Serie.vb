' Serie bundles a profile, a cycle, a date range and a presentation, and its constructors fill any
' part not given with a new default object. Series collects Serie items and forwards each item's
' Changed as its own Changed, subscribing on Add and unsubscribing on Remove. Its counting
' properties read the list in order and rely on items being grouped by profile, with every group
' holding the same cycles in the same order.
Imports System.Math

#Region "Imports"
Imports System
Imports System.Collections
Imports System.Management
Imports System.Collections.Generic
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
<Serializable()> Class Serie
    Private _profile As Profile
    Private _cycle As Cycle
    Private _daterange As DateRange
    Private _presentation As Presentation

    ''' <summary>
    ''' Raised only by the Profile, Cycle and DateRange setters; changing those objects in place
    ''' does not raise it.
    ''' </summary>
    Event Changed()


    Sub New()
        _profile = New Profile
        _cycle = New Cycle
        _daterange = New DateRange
        _presentation = New Presentation
    End Sub

    Sub New(ByVal vProfile As Profile, ByVal vCycle As Cycle)
        _profile = vProfile
        _cycle = vCycle
        _daterange = New DateRange
        _presentation = New Presentation
    End Sub

    Sub New(ByVal vProfile As Profile, ByVal vCycle As Cycle, ByVal vDateRange As DateRange)
        _profile = vProfile
        _cycle = vCycle
        _daterange = vDateRange
        _presentation = New Presentation
    End Sub

    Sub New(ByVal vProfile As Profile, ByVal vCycle As Cycle, ByVal vDateRange As DateRange, ByVal vPresentation As Presentation)
        _profile = vProfile
        _cycle = vCycle
        _daterange = vDateRange
        _presentation = vPresentation
    End Sub

    Property Profile() As Profile
        Get
            Return _profile
        End Get
        Set(ByVal Value As Profile)
            _profile = Value
            RaiseEvent Changed()
        End Set
    End Property

    Property Cycle() As Cycle
        Get
            Return _cycle
        End Get
        Set(ByVal Value As Cycle)
            _cycle = Value
            RaiseEvent Changed()
        End Set
    End Property

    Property DateRange() As DateRange
        Get
            Return _daterange
        End Get
        Set(ByVal Value As DateRange)
            _daterange = Value
            RaiseEvent Changed()
        End Set
    End Property
End Class

<Serializable()> Class Series : Inherits CollectionBase

    Event Changed()

    Friend Sub Add(ByVal vSerie As Serie)
        Me.List.Add(vSerie)
        ' The item just appended is the last in the list, so this attaches the handler to it;
        ' Remove detaches the same handler so a removed item stops forwarding.
        AddHandler CType(Me.List(Me.List.Count - 1), Serie).Changed, AddressOf Me.ChangedHandler
    End Sub

    Friend Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message instead of throwing.
        If index > Me.Count - 1 Or index < 0 Then
            MessageBox.Show("Index not valid!")
        Else
            RemoveHandler Me.Item(index).Changed, AddressOf Me.ChangedHandler
            Me.List.RemoveAt(index)
        End If
    End Sub

    Default Friend ReadOnly Property Item(ByVal index As Integer) As Serie
        Get
            Return CType(Me.List(index), Serie)
        End Get
    End Property

    Private Sub ChangedHandler()
        RaiseEvent Changed()
    End Sub

    ReadOnly Property CyclesKeys() As Integer()
        Get
            ' The / division yields a Double that is rounded to an Integer. Six items over two
            ' profiles gives 3. On an empty collection ProfilesCount is 0, and converting 0/0
            ' fails.
            Dim serieslengths As Integer = Me.Count / Me.ProfilesCount
            Dim temparray(serieslengths - 1) As Integer
            Dim f As Integer

            ' Only the first group is read: with items P1C1, P1C2, P1C3, P2C1, P2C2, P2C3,
            ' CyclesCount is 3, and the keys of C1 to C3 are looked up in vCycles.
            For f = 0 To Me.CyclesCount - 1
                temparray(f) = vCycles.ItemKey(Me.Item(f).Cycle.ID)
            Next

            Return temparray

        End Get
    End Property

    ''' <summary>
    ''' A key is added whenever an item's profile ID differs from the previous item's. Profile IDs
    ''' 5, 5, 8 give two keys, and a profile with ID 0 in first place is skipped because htemid
    ''' starts at 0. An empty collection returns Nothing.
    ''' </summary>
    ReadOnly Property ProfilesKeys() As Integer()
        Get
            Dim profilesarray() As Integer
            Dim c As Integer = -1
            Dim g As Integer
            Dim tempId As Integer
            Dim htemid As Integer = 0
            For g = 0 To Me.Count - 1
                tempId = CInt(Me.Item(g).Profile.ID)
                If tempId <> htemid Then
                    c += 1 : ReDim Preserve profilesarray(c)
                    ' GetKeyByDBID yields -1 for a profile not held in vProfiles.
                    profilesarray(c) = vProfiles.GetKeyByDBID(Me.Item(g).Profile.ID)
                End If
                htemid = tempId
            Next
            Return profilesarray
        End Get
    End Property

    ReadOnly Property CyclesCount() As Integer
        Get
            ' Division with rounding to nearest even: seven items over two profiles gives 3.5,
            ' which becomes 4.
            Return Me.Count / Me.ProfilesCount
        End Get
    End Property

    ''' <summary>
    ''' Counts runs of consecutive equal profile IDs rather than distinct IDs, so IDs 5, 5, 8, 8, 5
    ''' count as 3.
    ''' </summary>
    ReadOnly Property ProfilesCount() As Integer
        Get
            Dim c As Integer = 0
            Dim g As Integer
            Dim tempId As Integer
            Dim htemid As Integer = 0
            For g = 0 To Me.Count - 1
                tempId = CInt(Me.Item(g).Profile.ID)
                If tempId <> htemid Then
                    c += 1
                End If
                htemid = tempId
            Next
            Return c
        End Get
    End Property

End Class
#End Region
End Namespace
