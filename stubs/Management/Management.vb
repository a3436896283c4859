' Stand-in for System.Management (WMI): answers the Win32_BaseBoard and Win32_DiskDrive queries from what Linux shows in /sys.
Imports System.IO

Namespace Global.System.Management

	''' <summary>Runs a "SELECT * FROM class" query over the WMI classes this machine can describe.</summary>
	Public Class ManagementObjectSearcher
		Private ReadOnly _query As String

		Public Sub New(ByVal queryString As String)
			_query = queryString
		End Sub

		''' <summary>One object per board or physical disk; an unknown class gives none.</summary>
		Public Function [Get]() As List(Of ManagementObject)
			Dim found As New List(Of ManagementObject)
			Dim at As Integer = _query.LastIndexOf(" FROM ", StringComparison.OrdinalIgnoreCase)
			Select Case If(at < 0, "", _query.Substring(at + 6).Trim.ToLowerInvariant)
				Case "win32_baseboard"
					Dim board As New ManagementObject
					board.Values("SerialNumber") = ReadValue("/sys/class/dmi/id/board_serial")
					found.Add(board)
				Case "win32_diskdrive"
					' Physical disks are the /sys/block entries with a device link (not loop, zram, ram);
					' Index numbers them in name order, as Windows numbers PhysicalDrive0, 1, ...
					If Directory.Exists("/sys/block") Then
						Dim disks As String() = Directory.GetFileSystemEntries("/sys/block").Where(Function(d) Directory.Exists(Path.Combine(d, "device"))).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray
						For i As Integer = 0 To disks.Length - 1
							Dim disk As New ManagementObject
							disk.Values("Index") = CUInt(i)
							disk.Values("SerialNumber") = If(ReadValue(Path.Combine(disks(i), "device/serial")), ReadValue(Path.Combine(disks(i), "serial")))
							found.Add(disk)
						Next
					End If
			End Select
			Return found
		End Function

		''' <summary>The trimmed text of a /sys file, or Nothing when it is missing, unreadable or empty.</summary>
		Private Shared Function ReadValue(ByVal sysPath As String) As String
			Try
				Dim text As String = File.ReadAllText(sysPath).Trim
				Return If(text = "", Nothing, text)
			Catch
				Return Nothing
			End Try
		End Function
	End Class

	''' <summary>One WMI instance: property values by name (a value the machine does not give is Nothing).</summary>
	Public Class ManagementObject
		Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

		''' <summary>Throws KeyNotFoundException for a property the class does not have.</summary>
		Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
			Get
				Return Values(propertyName)
			End Get
		End Property
	End Class

End Namespace
