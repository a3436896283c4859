' Designer half of the Options dialog, built on the shared container form: it declares the editor,
' check box, link and button controls that other code reads or wires with Handles clauses, and
' caches two icon images per instance. The constructor runs InitializeComponent, and Dispose
' releases the component container before handing off to the base class.
Imports Microsoft.Win32
Imports DevComponents.DotNetBar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
    Inherits Valmelor.ContainerForm

    ''' <summary>
    ''' Clone gives each form its own Image object instead of the shared resource instance.
    ''' </summary>
    Dim cached_rsc_male16 As Image = DirectCast(My.Resources.CommonIcons.male16.Clone, Image)
    Dim cached_rsc_female16 As Image = DirectCast(My.Resources.CommonIcons.female16.Clone, Image)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the components
        ' throws.
        Try
            ' The container is only released on an explicit Dispose, and it may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these fields through Handles clauses.
    ''' </summary>
    Friend WithEvents une_view_dp As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents une_view_gthick As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraCheckEditor13 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraCheckEditor12 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ll_help_ResetTutor As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents b_astro_zis2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents b_astro_zis1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UltraCheckEditor14 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraTextEditor1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cb_gen_Notifications As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents une_gen_notifymins As Infragistics.Win.UltraWinEditors.UltraNumericEditor
End Class
