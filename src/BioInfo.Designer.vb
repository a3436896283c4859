<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BioInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim GradientEffect1 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Me.Chart = New Infragistics.Win.UltraWinChart.UltraChart
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart
        '
        Me.Chart.AcceptsFocus = False
        Me.Chart.Axis.X.Labels.Flip = False
        Me.Chart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X.Labels.OrientationAngle = 0
        Me.Chart.Axis.X.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.X.Labels.SeriesLabels.OrientationAngle = 90
        Me.Chart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X.Labels.Visible = False
        Me.Chart.Axis.X.LineThickness = 1
        Me.Chart.Axis.X.ScrollScale.Height = 10
        Me.Chart.Axis.X.ScrollScale.Visible = False
        Me.Chart.Axis.X.ScrollScale.Width = 15
        Me.Chart.Axis.X.TickmarkInterval = 0
        Me.Chart.Axis.X.Visible = False
        Me.Chart.Axis.X2.Labels.Flip = False
        Me.Chart.Axis.X2.Labels.OrientationAngle = 0
        Me.Chart.Axis.X2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.X2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.X2.Labels.Visible = False
        Me.Chart.Axis.X2.ScrollScale.Height = 10
        Me.Chart.Axis.X2.ScrollScale.Visible = False
        Me.Chart.Axis.X2.ScrollScale.Width = 15
        Me.Chart.Axis.X2.TickmarkInterval = 0
        Me.Chart.Axis.Y.Extent = 40
        Me.Chart.Axis.Y.Labels.Flip = False
        Me.Chart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.Chart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE>%"
        Me.Chart.Axis.Y.Labels.OrientationAngle = 0
        Me.Chart.Axis.Y.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y.LineThickness = 1
        Me.Chart.Axis.Y.MinorGridLines.Visible = True
        Me.Chart.Axis.Y.RangeMax = 100
        Me.Chart.Axis.Y.RangeMin = -100
        Me.Chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom
        Me.Chart.Axis.Y.ScrollScale.Height = 10
        Me.Chart.Axis.Y.ScrollScale.Visible = False
        Me.Chart.Axis.Y.ScrollScale.Width = 15
        Me.Chart.Axis.Y.TickmarkInterval = 0
        Me.Chart.Axis.Y2.Labels.Flip = False
        Me.Chart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Y2.Labels.OrientationAngle = 0
        Me.Chart.Axis.Y2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.Chart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Y2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Y2.ScrollScale.Height = 10
        Me.Chart.Axis.Y2.ScrollScale.Visible = False
        Me.Chart.Axis.Y2.ScrollScale.Width = 15
        Me.Chart.Axis.Y2.TickmarkInterval = 0
        Me.Chart.Axis.Z.Labels.Flip = False
        Me.Chart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.ItemFormatString = "<DATA_VALUE:00.00>"
        Me.Chart.Axis.Z.Labels.OrientationAngle = 0
        Me.Chart.Axis.Z.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing
        Me.Chart.Axis.Z.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z.ScrollScale.Height = 10
        Me.Chart.Axis.Z.ScrollScale.Visible = False
        Me.Chart.Axis.Z.ScrollScale.Width = 15
        Me.Chart.Axis.Z.TickmarkInterval = 0
        Me.Chart.Axis.Z2.Labels.Flip = False
        Me.Chart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing
        Me.Chart.Axis.Z2.Labels.OrientationAngle = 0
        Me.Chart.Axis.Z2.Labels.SeriesLabels.Flip = False
        Me.Chart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.Chart.Axis.Z2.Labels.SeriesLabels.OrientationAngle = 0
        Me.Chart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.Chart.Axis.Z2.ScrollScale.Height = 10
        Me.Chart.Axis.Z2.ScrollScale.Visible = False
        Me.Chart.Axis.Z2.ScrollScale.Width = 15
        Me.Chart.Axis.Z2.TickmarkInterval = 0
        Me.Chart.Border.Thickness = 0
        Me.Chart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.Chart.Data.EmptyStyle.LineStyle.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.Chart.Data.EmptyStyle.LineStyle.EndStyle = Infragistics.UltraChart.Shared.Styles.LineCapStyle.NoAnchor
        Me.Chart.Data.EmptyStyle.LineStyle.MidPointAnchors = False
        Me.Chart.Data.EmptyStyle.LineStyle.StartStyle = Infragistics.UltraChart.Shared.Styles.LineCapStyle.NoAnchor
        Me.Chart.Dock = System.Windows.Forms.DockStyle.Fill
        GradientEffect1.Style = CType(2, Infragistics.UltraChart.Shared.Styles.GradientStyle)
        Me.Chart.Effects.Effects.Add(GradientEffect1)
        Me.Chart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chart.Legend.AlphaLevel = CType(220, Byte)
        Me.Chart.Legend.BackgroundColor = System.Drawing.Color.White
        Me.Chart.Legend.BorderThickness = 0
        Me.Chart.Legend.Location = CType(3, Infragistics.UltraChart.Shared.Styles.LegendLocation)
        Me.Chart.Legend.Margins.Bottom = 0
        Me.Chart.Legend.Margins.Left = 0
        Me.Chart.Legend.Margins.Right = 0
        Me.Chart.Legend.Margins.Top = 0
        Me.Chart.Legend.SpanPercentage = 16
        Me.Chart.Location = New System.Drawing.Point(0, 0)
        Me.Chart.Name = "Chart"
        Me.Chart.Size = New System.Drawing.Size(332, 253)
        Me.Chart.TabIndex = 3
        Me.Chart.TitleBottom.Extent = 0
        Me.Chart.TitleBottom.Margins.Bottom = 0
        Me.Chart.TitleBottom.Margins.Left = 0
        Me.Chart.TitleBottom.Margins.Right = 0
        Me.Chart.TitleBottom.Margins.Top = 0
        Me.Chart.TitleBottom.Visible = False
        Me.Chart.TitleTop.Extent = 0
        Me.Chart.TitleTop.Visible = False
        Me.Chart.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.Chart.Tooltips.FormatString = ""
        Me.Chart.Tooltips.UseControl = False
        '
        'BioInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Chart)
        Me.Name = "BioInfo"
        Me.Size = New System.Drawing.Size(332, 253)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart As Infragistics.Win.UltraWinChart.UltraChart

End Class
