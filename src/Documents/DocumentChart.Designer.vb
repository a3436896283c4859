Namespace Documents
<Serializable()> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentChart
    Inherits Document

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GE61 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Me.Chart = New Infragistics.Win.UltraWinChart.UltraChart
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart
        '
        Me.Chart.AcceptsFocus = False
        Me.Chart.Axis.X.Labels.Flip = False
        Me.Chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.Chart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X.Labels.OrientationAngle = 0
        Me.Chart.Axis.X.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X.Labels.SeriesLabels.OrientationAngle = 90
        Me.Chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.Visible = False
        Me.Chart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X.MajorGridLines.Thickness = 1
        Me.Chart.Axis.X.MajorGridLines.Visible = True
        Me.Chart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X.MinorGridLines.Thickness = 1
        Me.Chart.Axis.X.MinorGridLines.Visible = False
        Me.Chart.Axis.X.ScrollScale.Height = 10
        Me.Chart.Axis.X.ScrollScale.Visible = False
        Me.Chart.Axis.X.ScrollScale.Width = 15
        Me.Chart.Axis.X.TickmarkInterval = 0.0!
        Me.Chart.Axis.X.Visible = True
        Me.Chart.Axis.X2.Labels.Flip = False
        Me.Chart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.Chart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.Chart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.X2.Labels.OrientationAngle = 0
        Me.Chart.Axis.X2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.X2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.SeriesLabels.Visible = False
        Me.Chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.Visible = False
        Me.Chart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X2.MajorGridLines.Thickness = 1
        Me.Chart.Axis.X2.MajorGridLines.Visible = True
        Me.Chart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.X2.MinorGridLines.Thickness = 1
        Me.Chart.Axis.X2.MinorGridLines.Visible = False
        Me.Chart.Axis.X2.ScrollScale.Height = 10
        Me.Chart.Axis.X2.ScrollScale.Visible = False
        Me.Chart.Axis.X2.ScrollScale.Width = 15
        Me.Chart.Axis.X2.TickmarkInterval = 0.0!
        Me.Chart.Axis.X2.Visible = False
        Me.Chart.Axis.Y.Extent = 40
        Me.Chart.Axis.Y.Labels.Flip = False
        Me.Chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.Chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE>%"
        Me.Chart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Y.Labels.OrientationAngle = 0
        Me.Chart.Axis.Y.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.Y.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MajorGridLines.Thickness = 1
        Me.Chart.Axis.Y.MajorGridLines.Visible = True
        Me.Chart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y.MinorGridLines.Thickness = 1
        Me.Chart.Axis.Y.MinorGridLines.Visible = True
        Me.Chart.Axis.Y.RangeMax = 100
        Me.Chart.Axis.Y.RangeMin = -100
        Me.Chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom
        Me.Chart.Axis.Y.ScrollScale.Height = 10
        Me.Chart.Axis.Y.ScrollScale.Visible = False
        Me.Chart.Axis.Y.ScrollScale.Width = 15
        Me.Chart.Axis.Y.TickmarkInterval = 0.0!
        Me.Chart.Axis.Y.Visible = True
        Me.Chart.Axis.Y2.Labels.Flip = False
        Me.Chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Y2.Labels.OrientationAngle = 0
        Me.Chart.Axis.Y2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.Chart.Axis.Y2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y2.MajorGridLines.Thickness = 1
        Me.Chart.Axis.Y2.MajorGridLines.Visible = True
        Me.Chart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Y2.MinorGridLines.Thickness = 1
        Me.Chart.Axis.Y2.MinorGridLines.Visible = False
        Me.Chart.Axis.Y2.ScrollScale.Height = 10
        Me.Chart.Axis.Y2.ScrollScale.Visible = False
        Me.Chart.Axis.Y2.ScrollScale.Width = 15
        Me.Chart.Axis.Y2.TickmarkInterval = 0.0!
        Me.Chart.Axis.Y2.Visible = False
        Me.Chart.Axis.Z.Labels.Flip = False
        Me.Chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z.Labels.OrientationAngle = 0
        Me.Chart.Axis.Z.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z.MajorGridLines.Thickness = 1
        Me.Chart.Axis.Z.MajorGridLines.Visible = True
        Me.Chart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z.MinorGridLines.Thickness = 1
        Me.Chart.Axis.Z.MinorGridLines.Visible = False
        Me.Chart.Axis.Z.ScrollScale.Height = 10
        Me.Chart.Axis.Z.ScrollScale.Visible = False
        Me.Chart.Axis.Z.ScrollScale.Width = 15
        Me.Chart.Axis.Z.TickmarkInterval = 0.0!
        Me.Chart.Axis.Z.Visible = False
        Me.Chart.Axis.Z2.Labels.Flip = False
        Me.Chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.ItemFormatString = ""
        Me.Chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z2.Labels.OrientationAngle = 0
        Me.Chart.Axis.Z2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.Chart.Axis.Z2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.Chart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z2.MajorGridLines.Thickness = 1
        Me.Chart.Axis.Z2.MajorGridLines.Visible = True
        Me.Chart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.Chart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.Chart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Axis.Z2.MinorGridLines.Thickness = 1
        Me.Chart.Axis.Z2.MinorGridLines.Visible = False
        Me.Chart.Axis.Z2.ScrollScale.Height = 10
        Me.Chart.Axis.Z2.ScrollScale.Visible = False
        Me.Chart.Axis.Z2.ScrollScale.Width = 15
        Me.Chart.Axis.Z2.TickmarkInterval = 0.0!
        Me.Chart.Axis.Z2.Visible = False
        Me.Chart.Border.Thickness = 0
        Me.Chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.LinearGradient
        Me.Chart.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dash
        Me.Chart.Data.EmptyStyle.LineStyle.EndStyle = Infragistics.UltraChart.Shared.Styles.LineCapStyle.NoAnchor
        Me.Chart.Data.EmptyStyle.LineStyle.MidPointAnchors = False
        Me.Chart.Data.EmptyStyle.LineStyle.StartStyle = Infragistics.UltraChart.Shared.Styles.LineCapStyle.NoAnchor
        Me.Chart.Dock = System.Windows.Forms.DockStyle.Fill
        GE61.Style = Infragistics.UltraChart.Shared.Styles.GradientStyle.ForwardDiagonal
        Me.Chart.Effects.Effects.Add(GE61)
        Me.Chart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chart.Legend.AlphaLevel = CType(220, Byte)
        Me.Chart.Legend.BackgroundColor = System.Drawing.Color.White
        Me.Chart.Legend.BorderThickness = 0
        Me.Chart.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Bottom
        Me.Chart.Legend.Margins.Bottom = 0
        Me.Chart.Legend.Margins.Left = 0
        Me.Chart.Legend.Margins.Right = 0
        Me.Chart.Legend.Margins.Top = 0
        Me.Chart.Legend.SpanPercentage = 16
        Me.Chart.Legend.Visible = True
        Me.Chart.Location = New System.Drawing.Point(0, 0)
        Me.Chart.Name = "Chart"
        Me.Chart.Size = New System.Drawing.Size(625, 455)
        Me.Chart.TabIndex = 1
        Me.Chart.TitleBottom.Visible = False
        Me.Chart.TitleTop.Visible = False
        Me.Chart.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Chart.Tooltips.FormatString = ""
        Me.Chart.Tooltips.UseControl = False
        '
        'DocumentChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Chart)
        Me.Name = "DocumentChart"
        Me.Size = New System.Drawing.Size(625, 455)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart As Infragistics.Win.UltraWinChart.UltraChart
End Class
End Namespace
