Imports Valmelor.Bio
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Documents
<Serializable()> _
Friend Class DocumentCompatibility
    Inherits Document

#Region " Initialization "

    ''' <summary>
    ''' The three flags are passed to Document as they stand; their meaning is defined there, not in
    ''' this view.
    ''' </summary>
    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True, False, False)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        dc()
        ' dc runs once during construction and again on every DataChanged from Document;
        ' FormatView runs only on PresentationChanged.
        AddHandler DataChanged, AddressOf dc
        AddHandler PresentationChanged, AddressOf FormatView

    End Sub
    Private Sub dc()

    End Sub
#End Region
#Region " Methods "

    Private Sub FormatView()

    End Sub

#End Region
#Region " IDocument "

    Public ReadOnly Property PrintDocument() As PrintDocument
        Get
            ' Each read builds a new PrintDocument, so a caller that attaches handlers must keep
            ' the instance it got.
            Return New PrintDocument
        End Get
    End Property

    Public ReadOnly Property DocType() As DocType
        Get
            Return DocType.Compatibility
        End Get
    End Property

    Friend Overrides Sub Save()

    End Sub

    Friend Overrides Sub Copy()

    End Sub

    Friend Overrides Function CanPrintPreview() As Boolean
        Return True
    End Function

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Determines if the document can be copied
    ''' </summary>
    ''' <returns>Returns true if the document can be copied; returns
    ''' false if it can not</returns>
    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Determines if the document can be printed
    ''' </summary>
    ''' <returns>Returns true if the document can be printed; returns
    ''' false if it can not</returns>
    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

#End Region

End Class
End Namespace
