#Region "Imports"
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
#End Region

Namespace Bio


End Namespace
