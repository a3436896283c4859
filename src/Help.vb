' Sets every value under the current user's Tutor registry key to Boolean.FalseString and keeps
' the value names. If the key is missing, nothing is written.
Imports Microsoft.Win32

Module Help

    Friend Sub ResetTutorTips()
        Dim strValueNames() As String
        Dim regKey As RegistryKey

        regKey = AppSettings.GetKey(AppSettings.GetBaseRegistryPath & "Tutor", AppSettings.RegistryScope.User)

        If Not regKey Is Nothing Then

            strValueNames = regKey.GetValueNames

            Dim i As Integer

            For i = 0 To UBound(strValueNames)
                regKey.SetValue(strValueNames(i), Boolean.FalseString)
            Next

        End If
    End Sub

End Module
