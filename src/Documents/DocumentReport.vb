' Builds a biorhythm report by writing profile and per-interval cycle data as XML to
' Templates\report.xml, generating the image files under Graphics\Web that the page refers to, and
' pointing the embedded Browser at that XML. The constructor prepares the save dialog, produces
' the images, binds the data once and subscribes to DataChanged and ValuePresentationChanged;
' RemoveHandlers undoes those subscriptions. CreateXML is the single XML producer, used both by
' BuildXML for display and by Save for export. Copy hands the rendered HTML to the clipboard in
' the HTML clipboard format, with byte offsets computed by ToClipboardHtml.
Imports System.Xml

Namespace Documents
Friend Class DocumentReport
#Region "Sub New()"

    ''' <summary>
    ''' The base constructor gets the shared info plus three True flags. Order matters here: the
    ''' images must exist before BindData navigates to the page that uses them, and handlers are
    ''' attached only after the first bind.
    ''' </summary>
    Friend Sub New(ByVal aSharedInfo As SharedInfo)
        MyBase.New(aSharedInfo, True, True, True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With _sfd
            .DefaultExt = "txt"
            .Title = "Save Report"
            .AddExtension = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            ' Save picks the output format from the extension of the chosen file name rather than
            ' from the filter index, so any name not ending in .htm, .html or .xml writes nothing.
            .Filter = "Web Page (*.htm,*.html)|*.htm|XML Document (*.xml)|*.xml"
            .FilterIndex = 0
            .SupportMultiDottedExtensions = True
            .ValidateNames = True
        End With
        With Browser
        End With

        VPImageGen()

        'Build and Show Report
        BindData()

        ' The print title lists every profile key in the series, not only the first one used for
        ' the report body.
        PrintDocument.DocumentName = "Biorhythms Report for " & ProfilesNamesToString(SharedInfo.Series.ProfilesKeys)

        ' A data change rebuilds the whole XML, but a presentation change only regenerates the
        ' icon images and refreshes the page.
        AddHandler DataChanged, AddressOf BindData
        AddHandler ValuePresentationChanged, AddressOf UpdateVP

    End Sub
#End Region

    ''' <summary>
    ''' For n = 1 to 5 it loads "&lt;n&gt;.ico" from the current image set at 16x16 and saves it as
    ''' smiley\&lt;n&gt;.gif. The file keeps the .gif name but holds PNG data. Any old file is
    ''' deleted first. The icon is disposed even if saving fails, but any exception still reaches
    ''' the caller, including the constructor.
    ''' </summary>
    Private Sub VPImageGen()
        Dim aIconPath As String
        Dim aIconSize As Size = New Size(16, 16)
        Dim aIcon As Icon
        Dim aIconCount As Integer
        Dim aIconFinal As String
        ' The image set follows SharedInfo.Presentation.ImageIndex, so changing that index and
        ' raising ValuePresentationChanged swaps the smileys on the next refresh.
        Dim aImageSet As ImageSet = vImageSets(SharedInfo.Presentation.ImageIndex)
        For aIconCount = 1 To 5
            aIconPath = aImageSet.Path & "\" & aIconCount & ".ico"
            aIcon = New Drawing.Icon(aIconPath, aIconSize)
            aIconFinal = Application.StartupPath & "\Graphics\Web\smiley\" & aIconCount & ".gif" 'Currently all graphics are png.
            If My.Computer.FileSystem.FileExists(aIconFinal) Then
                My.Computer.FileSystem.DeleteFile(aIconFinal)
            End If
            Try
                Using aBitmap As Bitmap = aIcon.ToBitmap
                    aBitmap.Save(aIconFinal, Imaging.ImageFormat.Png)
                End Using
            Finally
                aIcon.Dispose()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Only the image files change. The XML is not rewritten, and Refresh makes the browser reload
    ''' the page so it picks up the new images.
    ''' </summary>
    Private Sub UpdateVP()
        VPImageGen()
        Me.Browser.Refresh()
    End Sub

    ''' <summary>
    ''' This must be called before the report is discarded so the handlers added in the constructor
    ''' stop firing. RemoveBaseHandlers then detaches whatever the base class registered.
    ''' </summary>
    Public Sub RemoveHandlers()
        RemoveHandler DataChanged, AddressOf BindData
        RemoveHandler ValuePresentationChanged, AddressOf UpdateVP
        RemoveBaseHandlers()
    End Sub

#Region "ShowSaveDialog"
    '===================================================================================================='
    'SaveDialog
    '====================================================================================================
    Private _sfd As New Vista.SaveFileDialog
    '====================================================================================================
    Friend Overrides Sub Save()
        ' On OK, .htm and .html save exactly what the browser currently shows (UTF-8,
        ' overwriting), while .xml regenerates fresh data through CreateXML instead of copying
        ' Templates\report.xml.
        Dim aResult As DialogResult = _sfd.ShowDialog()
        If aResult = Windows.Forms.DialogResult.OK Then
            Dim aExt As String = System.IO.Path.GetExtension(_sfd.FileName).ToLower()
            Select Case aExt
                Case ".htm", ".html"
                    My.Computer.FileSystem.WriteAllText(_sfd.FileName, Browser.DocumentText, False, System.Text.Encoding.UTF8)
                Case ".xml"
                    ' FileMode.Create truncates an existing file. The writer inside CreateXML
                    ' closes this stream too, so the Close below may run on an already closed
                    ' stream; any error from it is swallowed.
                    Dim aStream As New System.IO.FileStream(_sfd.FileName, System.IO.FileMode.Create, IO.FileAccess.ReadWrite)
                    Try
                        CreateXML(aStream)
                    Finally
                        Try
                            aStream.Close()
                        Catch
                            aStream = Nothing
                        End Try
                    End Try
            End Select
        End If
    End Sub
#End Region

    Friend Overrides Sub Copy()
        ' The clipboard gets the browser's rendered HTML wrapped with the header that clipboard
        ' HTML readers expect.
        Windows.Forms.Clipboard.SetText(ToClipboardHtml(Browser.DocumentText), TextDataFormat.Html)
    End Sub

    ''' <summary>
    ''' Every number is padded to ten digits by D10, so a header formatted with zeros has the same
    ''' byte length as the final one. That length is 105 bytes (13+22+20+26+24). Offsets are UTF-8
    ''' byte counts. For aHtml "&lt;b&gt;é&lt;/b&gt;" (9 bytes, é is 2): StartHTML=105,
    ''' StartFragment=105+20=125, EndFragment=125+9=134, EndHTML=105+20+9+18=152.
    ''' </summary>
    Private Shared Function ToClipboardHtml(ByVal aHtml As String) As String
        Const aHeader As String = "Version:0.9" & vbCrLf & "StartHTML:{0:D10}" & vbCrLf & "EndHTML:{1:D10}" & vbCrLf & "StartFragment:{2:D10}" & vbCrLf & "EndFragment:{3:D10}" & vbCrLf
        Const aStartMark As String = "<!--StartFragment-->"
        Const aEndMark As String = "<!--EndFragment-->"
        Dim aEnc As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim aHeaderLength As Integer = aEnc.GetByteCount(String.Format(aHeader, 0, 0, 0, 0))
        Dim aBody As String = aStartMark & aHtml & aEndMark
        Dim aStartFragment As Integer = aHeaderLength + aEnc.GetByteCount(aStartMark)
        Dim aEndFragment As Integer = aStartFragment + aEnc.GetByteCount(aHtml)
        Dim aEndHtml As Integer = aHeaderLength + aEnc.GetByteCount(aBody)
        Return String.Format(aHeader, aHeaderLength, aEndHtml, aStartFragment, aEndFragment) & aBody
    End Function

#Region "Print"
    ''' <summary>
    ''' Printing is delegated entirely to the browser control's own dialog, using the page as
    ''' currently rendered.
    ''' </summary>
    Public Sub Print()
        Browser.ShowPrintDialog()
    End Sub


#End Region

#Region "PrintPreview"
    ''' <summary>
    ''' Browser-driven preview, available as a public method even though CanPrintPreview answers
    ''' False.
    ''' </summary>
    Public Sub PrintPreview()
        Browser.ShowPrintPreviewDialog()
    End Sub

#End Region

    ''' <summary>
    ''' These overrides report which commands this document offers: save, copy and print are
    ''' offered, print preview is not.
    ''' </summary>
    Friend Overrides Function CanPrintPreview() As Boolean
        Return False
    End Function

    Friend Overrides Function CanSave() As Boolean
        Return True
    End Function

    Friend Overrides Function CanCopy() As Boolean
        Return True
    End Function

    Friend Overrides Function CanPrint() As Boolean
        Return True
    End Function

    Public ReadOnly Property DocType() As Bio.DocType
        Get
            ' Identifies this document as the report kind to code that switches on DocType.
            Return Bio.DocType.Report
        End Get
    End Property


    ''' <summary>
    ''' Shadows hides the base BindData, and the handler added in the constructor binds to this
    ''' version. It deletes the old report.xml, saves the first profile's sun sign as a 48-pixel
    ''' PNG-encoded zodiac\&lt;Name&gt;.gif, rewrites the XML and navigates to it. Any failure, such
    ''' as an empty ProfilesKeys, is swallowed by the empty Catch, and the browser keeps showing its
    ''' previous content.
    ''' </summary>
    Friend Shadows Sub BindData()
        Try
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Templates\report.xml") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Templates\report.xml")
            End If

            'Main Profile Zodiac..
            Dim aZodiac As Astrology.SunZodiacSign, aImg As Image
            ' Only the first profile key is used for the zodiac picture, matching Series(0) in
            ' CreateXML.
            aZodiac = vProfiles(SharedInfo.Series.ProfilesKeys(0)).SunZodiacSign
            aImg = GetSunZodiacSignImage(aZodiac, 48)
            ' Replace turns every backslash into a forward slash, which Windows file APIs accept
            ' as a separator.
            aImg.Save((Application.StartupPath & "\Graphics\Web\zodiac\" & aZodiac.Name & ".gif").Replace("\", "/"), Drawing.Imaging.ImageFormat.Png)

            'Create data
            BuildXML()

            'Navigate
            Browser.Navigate("file://" & Application.StartupPath & "\Templates\report.xml")
            ' Refresh follows Navigate so the browser reloads the page even when the address is
            ' unchanged.
            Browser.Refresh()

        Catch
        End Try
    End Sub

    Private Sub BuildCSS()

    End Sub

    ''' <summary>
    ''' Writes a Report root with the schema attributes, then Profile from Series(0), then Data.
    ''' Data holds one DateUnit per TimeIntervalsData entry, each with CycleGroups, an overall
    ''' Average and the active Activities. The processing instruction points at PersonalReport.xslt,
    ''' which is resolved relative to the XML's location.
    ''' </summary>
    Private Sub CreateXML(ByVal s As IO.Stream)
        Dim writer As New XmlTextWriter(s, System.Text.Encoding.UTF8)
        ' All values are rounded to this many places; with 2, a value of 12.3456 is written as
        ' 12.35.
        Dim aDecimalPoints As Integer = My.Settings.ViewsValueDecimalPlaces
        Dim aFormatDateLong As String = My.Settings.LocFormatDateTimeLong
        With writer
            .WriteStartDocument()
            .WriteComment("This Report was generated by Valmelor Biorhythms+ on" & Now())
            .WriteProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""PersonalReport.xslt""")
            .WriteStartElement("Report")
            .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            .WriteAttributeString("xsi:noNamespaceSchemaLocation", "PersonalReport.xsd")
            ' Now() is converted to text using the current culture, so this attribute has no fixed
            ' format.
            .WriteAttributeString("Date", Now())
            '==========================================================
            'Profile Info...
            '==========================================================
            .WriteStartElement("Profile")
            .WriteStartElement("ID")
            ' Every profile field comes from the first series only, even when several profiles are
            ' loaded.
            .WriteString(CStr(SharedInfo.Series(0).Profile.ID))
            .WriteEndElement()

            .WriteStartElement("FirstName")
            .WriteString(SharedInfo.Series(0).Profile.FirstName)
            .WriteEndElement()

            .WriteStartElement("LastName")
            .WriteString(SharedInfo.Series(0).Profile.LastName)
            .WriteEndElement()

            .WriteStartElement("BirthDate")
            .WriteString(Format(SharedInfo.Series(0).Profile.BirthDate, aFormatDateLong))
            .WriteEndElement()

            .WriteStartElement("Age")
            ' Age is written as a count of days, not years.
            .WriteString(CStr(SharedInfo.Series(0).Profile.Age(DateInterval.Day)))
            .WriteEndElement()


            .WriteStartElement("Gender")
            .WriteString(SharedInfo.Series(0).Profile.Gender.ToString)
            .WriteEndElement()

            .WriteStartElement("ZodiacSign")
            .WriteString(SharedInfo.Series(0).Profile.SunZodiacSign.Name)
            .WriteEndElement()

            .WriteStartElement("ChineeseSign")
            .WriteString(SharedInfo.Series(0).Profile.ChineseZodiac.ToString)
            .WriteEndElement()

            .WriteEndElement() 'Profile Ends...

            '==========================================================
            ' Data....
            '==========================================================
            .WriteStartElement("Data")

            .WriteStartElement("CurrentDateUnit")
            .WriteString(SharedInfo.TimeInterval.ToString)
            .WriteEndElement()

            .WriteStartElement("StartDate")
            .WriteString(Format(SharedInfo.Series(0).DateRange.StartDate, aFormatDateLong))
            .WriteEndElement()

            .WriteStartElement("EndDate")
            .WriteString(Format(SharedInfo.Series(0).DateRange.EndDate, aFormatDateLong))
            .WriteEndElement()

            Dim aDateUnit As Integer
            Dim aCycleTypeIndex As Integer
            Dim aCycleIndex As Integer
            Dim aActivityIndex As Integer
            ' Produces one DateUnit per interval. An empty TimeIntervalsData gives a Data element
            ' holding only the unit and range.
            For aDateUnit = 0 To SharedInfo.Data.TimeIntervalsData.Count - 1
                .WriteStartElement("DateUnit")
                .WriteStartElement("Date")
                .WriteString(Format(SharedInfo.Data.TimeIntervalsData(aDateUnit).StartDate, aFormatDateLong))
                .WriteEndElement()

                .WriteStartElement("MoonPhase")
                .WriteString(CStr(SharedInfo.Data.TimeIntervalsData(aDateUnit).MoonPhase.ID))
                .WriteEndElement()

                .WriteStartElement("Text")
                .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit).Text)
                .WriteEndElement()

                ' CycleTypesInt and CycleTypesStr are read with the same index, so they must stay
                ' parallel: the int selects the cycles and the string names the group and keys its
                ' average.
                For aCycleTypeIndex = 0 To UBound(SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleTypesInt)
                    'Dates.[DateUnit].CycleGroup
                    .WriteStartElement("CycleGroup")
                    .WriteAttributeString("Name", SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleTypesStr(aCycleTypeIndex))
                    ' CycleDataInt, keyed by the cycle type, yields indexes into CyclesData and
                    ' CycleGrade. An empty array has UBound -1, so the group is written with no
                    ' Cycle elements.
                    For aCycleIndex = 0 To UBound(SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleTypesInt(aCycleTypeIndex), Bio.CycleType)))
                        'Dates.[DateUnit].CycleGroup.Cycle
                        .WriteStartElement("Cycle")

                        'Dates.[DateUnit].CycleGroup.Cycle.Name
                        .WriteStartElement("Name")
                        .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CyclesData(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     .CycleTypesInt(aCycleTypeIndex), Bio.CycleType))(aCycleIndex)).Cycle.Name)
                        .WriteEndElement()

                        'Dates.[DateUnit].CycleGroup.Cycle.Value
                        .WriteStartElement("Value")
                        .WriteString(CStr(Math.Round(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CyclesData(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     .CycleTypesInt(aCycleTypeIndex), Bio.CycleType))(aCycleIndex)).Value, aDecimalPoints)))
                        .WriteEndElement()

                        ' Dates.[DateUnit].CycleGroup.Cycle.Trend
                        .WriteStartElement("Trend")
                        .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CyclesData(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     .CycleTypesInt(aCycleTypeIndex), Bio.CycleType))(aCycleIndex)).Trend.ToString)
                        .WriteEndElement()

                        ' Dates.[DateUnit].CycleGroup.Cycle.Text
                        .WriteStartElement("Text")
                        .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CyclesData(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     .CycleTypesInt(aCycleTypeIndex), Bio.CycleType))(aCycleIndex)).Text)
                        .WriteEndElement()

                        'Dates.[DateUnit].CycleGroup.Cycle.Grade
                        .WriteStartElement("Grade")
                        ' The grade is looked up with the same CyclesData index, so CycleGrade
                        ' must be aligned with CyclesData.
                        .WriteString((SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleGrade(SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                     CycleDataInt(CType(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     .CycleTypesInt(aCycleTypeIndex), Bio.CycleType))(aCycleIndex))).ToString)
                        .WriteEndElement()

                        .WriteEndElement() 'Cycle ends....
                    Next aCycleIndex
                    'Average Of CycleType
                    .WriteStartElement("Average")
                    .WriteStartElement("Value")
                    ' The interval's default indexer, keyed by the group name, returns that
                    ' group's average; AverageTrend uses the same key.
                    .WriteString(CStr(Math.Round(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     (SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleTypesStr(aCycleTypeIndex)), aDecimalPoints)))
                    .WriteEndElement()

                    .WriteStartElement("Trend")
                    .WriteString((SharedInfo.Data.TimeIntervalsData(aDateUnit). _
                                 AverageTrend(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                 .CycleTypesStr(aCycleTypeIndex))).ToString)
                    .WriteEndElement()

                    .WriteStartElement("Text")
                    ' The "%" is appended to the rounded average, so the value is assumed to
                    ' already be on a percentage scale.
                    .WriteString("The average of the above cycles is " & CStr(Math.Round(SharedInfo.Data.TimeIntervalsData(aDateUnit) _
                                     (SharedInfo.Data.TimeIntervalsData(aDateUnit).CycleTypesStr(aCycleTypeIndex)), aDecimalPoints)) & "%")
                    .WriteEndElement()

                    ' The first EndElement closes Average; the next one closes the CycleGroup.
                    .WriteEndElement()

                    .WriteEndElement() 'Cycle Groups end...
                Next aCycleTypeIndex


                'Average Of Average
                .WriteStartElement("Average")
                .WriteStartElement("Value")
                ' The key "All" gives the average across every group; this Average is a direct
                ' child of DateUnit.
                .WriteString(CStr(Math.Round(SharedInfo.Data.TimeIntervalsData(aDateUnit)("All"), aDecimalPoints)))
                .WriteEndElement()

                .WriteStartElement("Trend")
                .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit).AverageTrend("All").ToString)
                .WriteEndElement()

                .WriteStartElement("Text")
                .WriteString("The average of all cycles is " & CStr(Math.Round(SharedInfo.Data.TimeIntervalsData(aDateUnit)("All"), aDecimalPoints)) & "%")
                .WriteEndElement()

                .WriteEndElement()

                ' Only activities flagged Active are written, each as an Activity element holding
                ' its name.
                For aActivityIndex = 0 To SharedInfo.Data.TimeIntervalsData(aDateUnit).ActivitiesData.Count - 1
                    If SharedInfo.Data.TimeIntervalsData(aDateUnit).ActivitiesData(aActivityIndex).Active Then
                        .WriteStartElement("Activity")
                        .WriteString(SharedInfo.Data.TimeIntervalsData(aDateUnit).ActivitiesData(aActivityIndex).Activity.Name)
                        .WriteEndElement()
                    End If
                Next

                ' Closes the DateUnit opened at the top of the loop.
                .WriteEndElement()
            Next aDateUnit  'Dates

            .WriteEndElement() 'Data End

            .WriteEndElement() 'Report End
            .WriteEndDocument()

            ' Closing the writer flushes the output and also closes the stream the caller passed
            ' in.
            .Close()
        End With
        writer = Nothing
    End Sub


    Private Sub BuildXML()
        ' Always writes the fixed Templates\report.xml path that BindData navigates to, truncating
        ' any existing file.
        Dim oStream As New IO.FileStream(Application.StartupPath & "\Templates\report.xml", System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
        Try
            CreateXML(oStream)
        Finally
            Try
                oStream.Close()
            Catch
                oStream = Nothing
            End Try
        End Try

    End Sub

End Class
End Namespace
