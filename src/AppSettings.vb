''' <summary>
''' Reads and writes string settings in a registry subtree made from a fixed base path, an edition
''' string and the application's major.minor version, under either LocalMachine or CurrentUser as
''' picked by RegistryScope. Each accessor builds its full path with GetBaseRegistryPath, opens the
''' key with write access, and can create a missing key, or a missing value as an empty string,
''' depending on its flags. WriteKey calls KeyExists first when it must not create keys. GetKey does
''' not use the base path and opens the path it is given from the root of the hive.
''' </summary>
Module AppSettings
	Private Const BasePath As String = "SOFTWARE\\Valmelor\\Biorhythms Plus\\"
	Private Edition As String = "1"
	''' <summary>
	''' Only Major and Minor are used, so version 2.3 gives "2.3"; builds that differ only in build
	''' or revision number share one settings path, while each minor release gets its own.
	''' </summary>
	Private Version As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

	Friend Enum RegistryScope As Integer
		System = 1
		User = 2
	End Enum

	''' <summary>
	''' The result ends with a separator so callers can append aKey directly; an empty aKey
	''' addresses the versioned root itself.
	''' </summary>
	Friend Function GetBaseRegistryPath() As String
		Return BasePath & Edition & "\\" & Version & "\\"
	End Function

	''' <summary>
	''' When aCreateIfDoesNotExist is False and the key is missing, this returns without writing
	''' anything; otherwise it opens or creates the key and stores aValue as a string value.
	''' </summary>
	Friend Sub WriteKey(ByVal aKey As String, ByVal aValueName As String, ByVal aValue As String, ByVal aScope As AppSettings.RegistryScope, Optional ByVal aCreateIfDoesNotExist As Boolean = True)
		If aCreateIfDoesNotExist = False Then
			If KeyExists(aKey, aScope) = False Then
				Exit Sub
			End If
		End If
		Dim BaseDirectory As String = GetBaseRegistryPath() & aKey
		Dim RegKey As Microsoft.Win32.RegistryKey

		' Only the two enum values are handled; any other aScope leaves RegKey as Nothing, so the
		' SetValue call below raises a NullReferenceException.
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(BaseDirectory)
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseDirectory)
		End Select
		RegKey.SetValue(aValueName, aValue)
	End Sub

	Friend Function KeyExists(ByVal aKey As String, ByVal aScope As AppSettings.RegistryScope) As Boolean
		Dim BaseDirectory As String = GetBaseRegistryPath() & aKey
		Dim RegKey As Microsoft.Win32.RegistryKey
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseDirectory, True)
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(BaseDirectory, True)
		End Select
		' IIf returns an Object that is converted back to Boolean; the result is simply whether
		' OpenSubKey found the key.
		Return IIf(RegKey Is Nothing, False, True)
	End Function

	''' <summary>
	''' A missing key returns Nothing (the default of DataType) unless aForceCreate creates it. A
	''' missing value is created empty when aForceCreateValues is set, but the default is still
	''' returned on that call.
	''' </summary>
	Friend Function ReadKey(Of DataType)(ByVal aKey As String, ByVal aValueName As String, ByVal aScope As AppSettings.RegistryScope, Optional ByVal aForceCreate As Boolean = False, Optional ByVal aForceCreateValues As Boolean = True) As DataType
		Dim BaseDirectory As String = GetBaseRegistryPath() & aKey
		Dim RegKey As Microsoft.Win32.RegistryKey
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(BaseDirectory)
					Else
						Return Nothing
					End If
				End If
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseDirectory)
					Else
						Return Nothing
					End If
				End If
		End Select
		Dim Data As Object
		' Checking GetValueNames separates a value that is absent from one that is stored but
		' empty.
		If Array.IndexOf(RegKey.GetValueNames, aValueName) > -1 Then
			Data = RegKey.GetValue(aValueName)
			' The stored Object is converted to DataType on return.
			Return Data
		Else
			If aForceCreateValues = True Then
				RegKey.SetValue(aValueName, "")
			End If
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Works like the generic ReadKey but returns "" in place of Nothing, so a missing key, a
	''' missing value and a stored empty string all give "".
	''' </summary>
	Friend Function ReadKey(ByVal aKey As String, ByVal aValueName As String, ByVal aScope As AppSettings.RegistryScope, Optional ByVal aForceCreate As Boolean = False, Optional ByVal aForceCreateValues As Boolean = True) As String
		Dim BaseDirectory As String = GetBaseRegistryPath() & aKey
		Dim RegKey As Microsoft.Win32.RegistryKey
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(BaseDirectory)
					Else
						Return ""
					End If
				End If
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseDirectory)
					Else
						Return ""
					End If
				End If
		End Select
		Dim Data As String
		If Array.IndexOf(RegKey.GetValueNames, aValueName) > -1 Then
			' GetValue returns Object, and assigning it to a String uses VB conversion, so a
			' stored DWORD 5 comes back as "5".
			Data = RegKey.GetValue(aValueName)
			Return Data
		Else
			If aForceCreateValues = True Then
				RegKey.SetValue(aValueName, "")
			End If
		End If
		Return ""
	End Function

	''' <summary>
	''' The body matches the String ReadKey line for line, so its results and side effects are the
	''' same.
	''' </summary>
	Friend Function ReadKey2(ByVal aKey As String, ByVal aValueName As String, ByVal aScope As AppSettings.RegistryScope, Optional ByVal aForceCreate As Boolean = False, Optional ByVal aForceCreateValues As Boolean = True) As String
		Dim BaseDirectory As String = GetBaseRegistryPath() & aKey
		Dim RegKey As Microsoft.Win32.RegistryKey
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(BaseDirectory)
					Else
						Return ""
					End If
				End If
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(BaseDirectory, True)
				If RegKey Is Nothing = True Then
					If aForceCreate = True Then
						RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseDirectory)
					Else
						Return ""
					End If
				End If
		End Select
		Dim Data As String
		If Array.IndexOf(RegKey.GetValueNames, aValueName) > -1 Then
			Data = RegKey.GetValue(aValueName)
			Return Data
		Else
			If aForceCreateValues = True Then
				RegKey.SetValue(aValueName, "")
			End If
		End If
		Return ""
	End Function

	''' <summary>
	''' aKey must be a full path from the hive root, because GetBaseRegistryPath is not prepended.
	''' The result is Nothing when the key is missing, and otherwise an open writable key left for
	''' the caller to close.
	''' </summary>
	Friend Function GetKey(ByVal aKey As String, ByVal aScope As AppSettings.RegistryScope) As Microsoft.Win32.RegistryKey
		Dim RegKey As Microsoft.Win32.RegistryKey
		Select Case aScope
			Case RegistryScope.System
				RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(aKey, True)
			Case RegistryScope.User
				RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(aKey, True)
		End Select
		Return RegKey
	End Function
End Module
