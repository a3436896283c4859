Imports System.ComponentModel
Imports System
Imports System.Windows.Forms

''' <summary>
''' Provides SuperTooltipInfo for the treeview node.
''' </summary>
Friend Class NodeSuperTooltipProvider
    Inherits Component
    Implements DevComponents.DotNetBar.ISuperTooltipInfoProvider
#Region "Constructor"

    ''' <summary>
    ''' Initializes a new instance of NodeSuperTooltipProvider
    ''' </summary>
    ''' <param name="node">The tree node of which tooltip to provide.</param>
    Friend Sub New(ByVal node As System.Windows.Forms.TreeNode)
        ' Only the reference is stored. ComponentRectangle reads the bounds on every request,
        ' so the area follows the node as the tree scrolls, expands or collapses.
        m_Node = node
    End Sub

#End Region
#Region "Methods"
    ''' <summary>
    ''' Callback method that is invoked by SuperTooltip just before tooltip is displayed when mouse is hovered
    ''' over the bound area of the UI Component.  Here, you can define the SuperTooltip content.  SuperTooltipInfo
    ''' provides all of the necessary options for the content definition.
    ''' </summary>
    Friend Sub [Show]()
        ' Show and Hide are not interface members. Owning code calls them to raise the events
        ' the SuperTooltip listens for.
        RaiseEvent DisplayTooltip(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Callback method that is invoked by SuperTooltip just before tooltip is hidden.
    ''' This method serves only for the notification purposes and you should not manipulate the
    ''' info object here.
    ''' </summary>
    Friend Sub Hide()
        RaiseEvent HideTooltip(Me, New System.EventArgs)
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' Gets the rectangle in screen coordinates that defines the bounds of the UI component that is
    ''' associated with this tooltip.  The SuperTooltip tracks the mouse events over the UI element and
    ''' when it detects that the mouse hovers over the coordinates defined by this property it will trigger
    ''' the tooltip display.  If multiple components from different controls return same bounds, multiple tooltips
    ''' will be requested.
    ''' </summary>
    Friend ReadOnly Property ComponentRectangle() As System.Drawing.Rectangle Implements DevComponents.DotNetBar.ISuperTooltipInfoProvider.ComponentRectangle
        Get
            ' Bounds are in the tree view's client coordinates. The node must still belong to
            ' a TreeView, since TreeView is Nothing once it is removed.
            Dim r As Drawing.Rectangle = m_Node.Bounds
            ' Only the location is mapped to the screen; the size is unchanged by the
            ' conversion.
            r.Location = m_Node.TreeView.PointToScreen(r.Location)
            Return r
        End Get
    End Property
#End Region
#Region "Events"
    ''' <summary>
    ''' Occurs when tooltip should be requested.
    ''' </summary>
    Friend Event DisplayTooltip(ByVal sender As [Object], ByVal e As EventArgs) Implements DevComponents.DotNetBar.ISuperTooltipInfoProvider.DisplayTooltip
    ''' <summary>
    ''' Occurs just before tooltip is hidden.
    ''' This method serves only for the notification purposes and you should not manipulate the
    ''' info object here.
    ''' </summary>
    Friend Event HideTooltip(ByVal sender As [Object], ByVal e As EventArgs) Implements DevComponents.DotNetBar.ISuperTooltipInfoProvider.HideTooltip

#End Region
#Region "Members"
    Private m_Node As System.Windows.Forms.TreeNode
#End Region
End Class
