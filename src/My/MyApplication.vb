' Builds a machine identifier by hashing the baseboard serial numbers and the serial of disk drive
' index 0, and caches it for the application's lifetime. When an unhandled exception is raised,
' the user is asked whether to send a bug report. If they agree, the exception details, any inner
' exception, that identifier and OS and memory figures are sent to a web service.
Imports System.Management
Imports System.Security.Cryptography

Imports System.Text

Namespace My
Partial Class MyApplication
	'Unique machine ID (used when Bug Reporting or any other webservice needs a UID in clear... not certificate based)
	Private _ci As String = ""

	Private Function GetCID() As String
		' An empty _ci means not yet computed, so the WMI queries and hashing run only on the
		' first call.
		If _ci = "" Then
			'Win32_BaseBoard takes precedence to other serial keys
			Dim wmi As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
			Dim firstKey As String = ""
			For Each oManagementObject As ManagementObject In wmi.Get
				Try
					' Serials from several baseboards are concatenated; an object whose property
					' is missing throws on ToString, and the catch skips it.
					firstKey = firstKey & oManagementObject("SerialNumber").ToString

				Catch
					'Do nothing
				End Try
			Next
			'Lets grab an additional serial to make up for it
			wmi = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
			Dim secondKey As String = ""
			For Each oManagementObject As ManagementObject In wmi.Get()
				Try
					' Only the drive whose Index is "0" contributes, so other disks never change
					' the identifier.
					If oManagementObject("Index").ToString = "0" Then
						'First hard-drive only is targetted!
						secondKey = secondKey & oManagementObject("SerialNumber").ToString
					End If
				Catch
					'Do nothing
				End Try
			Next
			'Hash them into the class-level private variable
			Dim HA As SHA256Managed = New SHA256Managed
			Dim BC As ASCIIEncoding = New ASCIIEncoding
			' The hash is 32 bytes, which BitConverter writes as 64 hex digits joined by dashes;
			' removing the dashes and taking Left 20 keeps the first 20 hex characters.
			_ci = Left(BitConverter.ToString(HA.ComputeHash(BC.GetBytes(firstKey + secondKey))).Replace("-", ""), 20)
			HA = Nothing : BC = Nothing
		End If
		Return _ci
	End Function

	'Stop the debug being closed upon crash and make them send a report!
	Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
		' Everything below runs only when the user answers Yes; on No, ExitApplication is left as
		' the event supplied it.
		If SharedGUI.ShowMessage("Error has occured and program needs to close!", e.Exception.Message _
				& vbCrLf & vbCrLf _
				& "Please help us improve this product by submitting bug report, so you can download fixes in the next available patch. Would you like to submit this bug report?" _
				& vbCrLf & vbCrLf _
				& "* No personally identifiable information is sent!", MessageBoxExButtons.YesNo, MessageBoxExIcon.Exception, False, My.Forms.fMain).Result = DialogResult.Yes Then
			Dim result As Boolean = True
			Try
				Dim bugReport As ValmelorServices.BugReport = New ValmelorServices.BugReport
				Dim innerEx As Exception = e.Exception.InnerException
				' With no inner exception, the five inner-exception fields are sent as empty
				' strings.
				If innerEx Is Nothing Then
					result = bugReport.ReportEx(Valmelor.Main.A_PID, Valmelor.Main.A_Ed, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision, e.Exception.GetType.ToString, e.Exception.Message, e.Exception.TargetSite.Name, e.Exception.Source, e.Exception.StackTrace, "", "", "", "", "", GetCID, My.Computer.Info.OSFullName, My.Computer.Info.OSVersion, CLng(My.Computer.Info.AvailablePhysicalMemory), System.Environment.Version.ToString)
				Else
					result = bugReport.ReportEx(Valmelor.Main.A_PID, Valmelor.Main.A_Ed, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision, e.Exception.GetType.ToString, e.Exception.Message, e.Exception.TargetSite.Name, e.Exception.Source, e.Exception.StackTrace, innerEx.GetType.ToString, innerEx.Message, innerEx.TargetSite.Name, innerEx.Source, innerEx.StackTrace, GetCID, My.Computer.Info.OSFullName, My.Computer.Info.OSVersion, CLng(My.Computer.Info.AvailablePhysicalMemory), System.Environment.Version.ToString)
				End If

			Catch
				' Any failure while creating or sending the report is caught here, so reporting
				' cannot raise a second exception.
				result = False
			End Try
			' The application is closed whether or not the report succeeded.
			e.ExitApplication = True
		End If
	End Sub

End Class
End Namespace
