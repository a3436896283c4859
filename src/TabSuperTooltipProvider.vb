Imports System.ComponentModel
Imports System
Imports System.Windows.Forms

''' <summary>
''' Provides SuperTooltipInfo for the tab item.
''' </summary>
Friend Class TabSuperTooltipProvider
    Inherits Component
    Implements DevComponents.DotNetBar.ISuperTooltipInfoProvider
#Region "Constructor"

    ''' <summary>
    ''' Initializes a new instance of TabSuperTooltipProvider
    ''' </summary>
    ''' <param name="tab">tab that needs the tooltip</param>
    Friend Sub New(ByVal tab As DevComponents.DotNetBar.TabItem)
        ' Only the reference is stored. ComponentRectangle reads the display rectangle on
        ' every request, so the area follows the tab when the strip lays out again.
        m_Tab = tab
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
            ' DisplayRectangle is relative to the tab's Parent.
            Dim r As Drawing.Rectangle = m_Tab.DisplayRectangle
            ' Parent must be a Control for this cast and the screen mapping to work. Only the
            ' location is converted and the size is kept.
            r.Location = CType(m_Tab.Parent, System.Windows.Forms.Control).PointToScreen(r.Location)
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
    Private m_Tab As DevComponents.DotNetBar.TabItem
#End Region
End Class
