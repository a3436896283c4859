''' <summary>
''' Dialog that asks what to do when an end date falls before the start date. Set StartDate and
''' EndDate, then call Prepare to label the shift option with the offset and the new start. Clicking
''' OK runs Process, which records the choice in Result and may save it to settings, then closes the
''' form.
''' </summary>
Friend Class EndDateSmallerThanStartDate
    Inherits ContainerForm

    Private _StartDate As Date
    Friend Property StartDate As Date
        Get
            Return _StartDate
        End Get
        Set(ByVal value As Date)
            _StartDate = value
        End Set
    End Property

    Private _EndDate As Date
    Friend Property EndDate As Date
        Get
            Return _EndDate
        End Get
        Set(ByVal value As Date)
            _EndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Only Process assigns this, and Process runs only from the OK click.
    ''' </summary>
    Private _Result As EndDateSmallerThanStartDateAction
    Friend ReadOnly Property Result As EndDateSmallerThanStartDateAction
        Get
            Return _Result
        End Get
    End Property

    Friend Sub Prepare()
        ' The start moves back so that the range keeps its length and ends at EndDate: an end three
        ' days before the start of a 30-day range gives 33.00:00:00.
        Dim td As TimeSpan = _StartDate - EndDate + fMain.ActiveDocument.SharedInfo.DateRange.Length
        ' The label shows td and the start it would produce, formatted with the localized short
        ' date-time format.
        oO1.Text = "Move Start Date back by " & td.ToString & ", and set it to " & Format(_StartDate - td, My.Settings.LocFormatDateTimeShort)
    End Sub

    Private Sub Process()
        If oO1.Checked = True Then
            _Result = EndDateSmallerThanStartDateAction.ShiftStartDateByDuration
        Else
            _Result = EndDateSmallerThanStartDateAction.LeaveOldEndDate
        End If
        If cAlwaysUseSelected.Checked = True Then
            ' The action is saved as its integer value. Otherwise -1 is written, which overwrites
            ' any previously saved action.
            My.Settings.NavigationEndDateSmallerThanStartDateAction = CInt(_Result)
        Else
            My.Settings.NavigationEndDateSmallerThanStartDateAction = -1
        End If
    End Sub

    Private Sub DoClose()
        SharedGUI.CloseTranslucentForm(Me)
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        Process()
        DoClose()
    End Sub

End Class
