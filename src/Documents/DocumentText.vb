' Shows a biorhythm text report by writing the shared series data as XML to report.xml in the
' application's Templates folder and loading that file into the embedded browser, which renders it
' through the referenced XSLT stylesheet. The constructor sets up the save dialog, builds the
' report once and subscribes BindData to DataChanged, so every data change rewrites and reloads
' the file; RemoveHandlers undoes that subscription. CreateXML produces the markup both for the
' on-screen file (through BuildXML) and for the XML branch of Save. Printing and copying work on
' what the browser currently holds.
#Region "Imports directives"
Imports Valmelor.Data
Imports Valmelor.Bio
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Drawing.Printing
#End Region

Namespace Documents
Friend Class DocumentText
    Inherits Document

    ''' <summary>
    ''' One dialog instance is kept and reused by every Save call.
    ''' </summary>
    Private _sfd As New Vista.SaveFileDialog

#Region " Windows Form Designer generated code "

    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True, True, True)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        With Browser
        End With

        With _sfd
            .DefaultExt = "txt"
            .Title = "Save Text Report"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            ' Save branches on the chosen file's extension, not on the filter; a name typed with
            ' .html is still handled with the .htm case.
            .Filter = "Text File (*.txt)|*.txt|Web Page (*.htm,*.html)|*.htm|XML Document (*.xml)|*.xml"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With

        ' The report is built before the handler is attached, so the browser has content as soon
        ' as the document is constructed.
        BindData()

        ' Print options

        Me.PrintDocument.DocumentName = "Biorhythms Text Report for " & MiscFunctions.ProfilesNamesToString(SharedInfo.Series.ProfilesKeys)

        ' Pairs with RemoveHandlers; until that is called, each DataChanged rewrites report.xml
        ' and reloads the browser for this instance.
        AddHandler DataChanged, AddressOf BindData
    End Sub

#End Region

#Region " Overridable Methods "


    ''' <summary>
    ''' Printing goes through the browser, so the output is the stylesheet-rendered page rather than
    ''' the raw XML.
    ''' </summary>
    Public Sub Print()

        Browser.ShowPrintDialog()

    End Sub

    Public Sub PrintPreview()

        Browser.ShowPrintPreviewDialog()

    End Sub

    Friend Overrides Function CanPrintPreview() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' A cancelled dialog or an extension matching no case writes nothing; the .txt choice only
    ''' shows a message and creates no file.
    ''' </summary>
    Friend Overrides Sub Save()
        Dim result As DialogResult = _sfd.ShowDialog

        If result = DialogResult.OK Then

            ' Lower-casing makes the match case-insensitive, e.g. "Report.HTML" gives ".html" and
            ' takes the web-page branch.
            Dim ext As String = Path.GetExtension(_sfd.FileName).ToLower
            Select Case ext
                Case ".txt"
                    SharedGUI.ShowMessage(Application.ProductName, _
                        "This will be implemented in future versions! In the mean time, you can manually select all content and copy it to clipboard.", _
                        Main.MessageBoxExButtons.Ok, Main.MessageBoxExIcon.Information, False, fMain)

                Case ".htm", ".html"
                    ' Encoding.UTF8 keeps every non-ASCII character as it is.
                    My.Computer.FileSystem.WriteAllText(_sfd.FileName, Me.Browser.DocumentText, False, Encoding.UTF8)

                Case ".xml"
                    ' FileMode.Create truncates an existing file of that name before CreateXML
                    ' writes into it.
                    Dim aStream As New FileStream(_sfd.FileName, FileMode.Create, FileAccess.ReadWrite)
                    Try
                        Me.CreateXML(aStream)
                    Finally
                        ' Close errors are swallowed here so they cannot replace an exception
                        ' thrown by CreateXML, which still propagates to the caller.
                        Try
                            aStream.Close()
                        Catch
                        End Try
                    End Try


            End Select

        End If

    End Sub

    Friend Overrides Sub Copy()

        Clipboard.SetText(Me.Browser.DocumentText, TextDataFormat.Text)

    End Sub

    Friend Overrides Function CanSave() As Boolean

        Return True

    End Function

    Friend Overrides Function CanCopy() As Boolean

        Return True

    End Function

    Friend Overrides Function CanPrint() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Detaches the constructor's DataChanged subscription and then lets the base class release its
    ''' own handlers.
    ''' </summary>
    Public Sub RemoveHandlers()

        RemoveHandler DataChanged, AddressOf BindData
        RemoveBaseHandlers()

    End Sub


    Public ReadOnly Property DocType() As DocType
        Get

            Return Bio.DocType.Text

        End Get
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' The old report.xml is deleted, regenerated and reloaded. Any failure (a locked file, a
    ''' missing Templates folder, missing series data) is swallowed, and the browser keeps showing
    ''' whatever it last loaded.
    ''' </summary>
    Friend Sub BindData()

        Try
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Templates\report.xml") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Templates\report.xml")
            End If
            Me.BuildXML()

            ' The stylesheet instruction in the file uses a relative href, so TextReport.xslt is
            ' resolved from the same Templates folder as report.xml.
            Me.Browser.Navigate("file://" & Application.StartupPath & "\Templates\report.xml")

            Me.Browser.Refresh()
        Catch
        End Try

    End Sub

    Private Sub BuildCSS()

    End Sub

    ''' <summary>
    ''' Only the first series' profile and date range are written, so at least one series must
    ''' exist. Closing the writer at the end also closes the passed stream.
    ''' </summary>
    Private Sub CreateXML(ByVal s As Stream)
        Dim writer As New XmlTextWriter(s, System.Text.Encoding.UTF8)

        ' Settings

        Dim DecimalPlaces As Integer = My.Settings.ViewsValueDecimalPlaces
        Dim locFormatDate As String

        ' Vars

        Dim nc, nd, nct, nu As Integer

        With writer

            locFormatDate = My.Settings.LocFormatDateTimeLong

            .WriteStartDocument()

            ' Now() is turned into text with the current culture's date format, as is the root
            ' Date attribute.
            .WriteComment("This Report was generated by Valmelor Biorhythms+ on" & Now())

            .WriteProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""TextReport.xslt""")

            ' Root Element
            .WriteStartElement("Report")

            ' Namespaces
            .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

            ' Schema
            .WriteAttributeString("xsi:noNamespaceSchemaLocation", "PersonalReport.xsd")

            ' Root Element Attributes
            .WriteAttributeString("Date", Now())

            .WriteStartElement("Profile")
            .WriteStartElement("ID") : .WriteString(SharedInfo.Series(0).Profile.ID) : .WriteEndElement()
            .WriteStartElement("FirstName") : .WriteString(SharedInfo.Series(0).Profile.FirstName) : .WriteEndElement()
            .WriteStartElement("LastName") : .WriteString(SharedInfo.Series(0).Profile.LastName) : .WriteEndElement()
            .WriteStartElement("BirthDate") : .WriteString(Format(SharedInfo.Series(0).Profile.BirthDate, locFormatDate)) : .WriteEndElement()
            .WriteStartElement("Age") : .WriteString(SharedInfo.Series(0).Profile.Age(DateInterval.Day)) : .WriteEndElement()
            .WriteStartElement("Gender") : .WriteString(SharedInfo.Series(0).Profile.Gender.ToString) : .WriteEndElement()
            .WriteStartElement("ZodiacSign") : .WriteString(SharedInfo.Series(0).Profile.SunZodiacSign.Name) : .WriteEndElement()
            .WriteEndElement()

            .WriteStartElement("Data")
            .WriteStartElement("CurrentDateUnit") : .WriteString(SharedInfo.TimeInterval.ToString) : .WriteEndElement()
            .WriteStartElement("StartDate") : .WriteString(Format(SharedInfo.Series(0).DateRange.StartDate, locFormatDate)) : .WriteEndElement()
            .WriteStartElement("EndDate") : .WriteString(Format(SharedInfo.Series(0).DateRange.EndDate, locFormatDate)) : .WriteEndElement()

            ' With no time intervals, Data holds only the unit and the start and end dates.
            For nd = 0 To SharedInfo.Data.TimeIntervalsData.Count - 1

                .WriteStartElement("DateUnit")
                .WriteStartElement("Date") : .WriteString(Format(SharedInfo.Data.TimeIntervalsData(nd).StartDate, locFormatDate)) : .WriteEndElement()
                .WriteStartElement("Text") : .WriteString(SharedInfo.Data.TimeIntervalsData(nd).Text) : .WriteEndElement()

                ' Cycles
                For nct = 0 To UBound(SharedInfo.Data.TimeIntervalsData(nd).CycleTypesInt)

                    .WriteStartElement("CycleGroup")
                    .WriteAttributeString("Name", SharedInfo.Data.TimeIntervalsData(nd).CycleTypesStr(nct))

                    ' CycleTypesInt(nct) selects an index array in CycleDataInt, whose entries
                    ' point into CyclesData. For example, if CycleTypesInt(nct) is 2 and
                    ' CycleDataInt(2) is {0, 3}, the group gets two Cycle elements built from
                    ' CyclesData(0) and CyclesData(3). An empty array has UBound -1, so the group
                    ' is left with no cycles.
                    For nc = 0 To UBound(SharedInfo.Data.TimeIntervalsData(nd).CycleDataInt(SharedInfo.Data.TimeIntervalsData(nd).CycleTypesInt(nct)))
                        .WriteStartElement("Cycle")
                        .WriteStartElement("Name") : .WriteString(SharedInfo.Data.TimeIntervalsData(nd).CyclesData(SharedInfo.Data.TimeIntervalsData(nd).CycleDataInt(SharedInfo.Data.TimeIntervalsData(nd).CycleTypesInt(nct))(nc)).Cycle.Name) : .WriteEndElement()
                        ' Rounding uses the DecimalPlaces setting, e.g. 0.84317 with 2 places
                        ' gives 0.84. The implicit conversion to text follows the current culture,
                        ' so the decimal separator may be a comma.
                        .WriteStartElement("Value") : .WriteString(Math.Round(SharedInfo.Data.TimeIntervalsData(nd).CyclesData(SharedInfo.Data.TimeIntervalsData(nd).CycleDataInt(SharedInfo.Data.TimeIntervalsData(nd).CycleTypesInt(nct))(nc)).Value, DecimalPlaces)) : .WriteEndElement()
                        .WriteStartElement("Trend") : .WriteString(SharedInfo.Data.TimeIntervalsData(nd).CyclesData(SharedInfo.Data.TimeIntervalsData(nd).CycleDataInt(SharedInfo.Data.TimeIntervalsData(nd).CycleTypesInt(nct))(nc)).Trend.ToString) : .WriteEndElement()
                        .WriteEndElement()
                    Next

                    .WriteEndElement()

                Next

                ' Activities
                For nu = 0 To SharedInfo.Data.TimeIntervalsData(nd).ActivitiesData.Count - 1

                    ' Inactive activities are skipped, so a DateUnit can have no Activity
                    ' elements.
                    If SharedInfo.Data.TimeIntervalsData(nd).ActivitiesData(nu).Active Then
                        .WriteStartElement("Activity") : .WriteString(SharedInfo.Data.TimeIntervalsData(nd).ActivitiesData(nu).Activity.Name) : .WriteEndElement()
                    End If

                Next

                ' Close DateUnit Element
                .WriteEndElement()

            Next

            ' Close Data Element
            .WriteEndElement()

            ' Close Root Element
            .WriteEndElement()

            ' Every element is already closed explicitly above; this ends the document.
            .WriteEndDocument()

            ' Closing flushes the writer and closes the underlying stream, so the callers' later
            ' stream Close has nothing left to write.
            .Close()

        End With

    End Sub

    Private Sub BuildXML()

        ' FileMode.Create overwrites the fixed report path; if the Templates folder does not
        ' exist, the exception reaches BindData, which swallows it.
        Dim aStream As New FileStream(Application.StartupPath & "\Templates\report.xml", FileMode.Create, FileAccess.ReadWrite)
        Try
            Me.CreateXML(aStream)
        Finally
            Try
                aStream.Close()
            Catch
            End Try
        End Try

    End Sub

#End Region


End Class
End Namespace
