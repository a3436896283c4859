''' <summary>
''' Holds module-wide copies of icons, images and the astrology setting, so other code reads these
''' fields instead of resources, settings or files. PreloadAll fills them in a fixed order:
''' resources, then settings, then file graphics. Until it runs, the fields hold Nothing or False.
''' </summary>
Module Cache
	Friend cached_rsc_pwindow4 As Image
	Friend cached_rsc_nophoto3 As Image
	Friend cached_rsc_male16 As Image
	Friend cached_rsc_female16 As Image
	Friend cached_rsc_i_alerter As Image
	Friend cached_rsc_SunZodiacSignsImageSetImages16(0 To 11) As Icon
	Friend cached_rsc_ImageSetsIcons As New Dictionary(Of String, Icon)
	Friend cached_set_AstrologyEnabled As Boolean

	Friend Sub PreloadAll()
		PreloadResources()
		PreloadSettings()
		PreloadFileGraphics()
	End Sub

	Friend Sub PreloadResources()
		cached_rsc_pwindow4 = My.Resources.CommonIcons.pwindow4.Clone
		cached_rsc_nophoto3 = My.Resources.CommonIcons.nophoto3.Clone
		cached_rsc_male16 = My.Resources.CommonIcons.male16.Clone
		cached_rsc_female16 = My.Resources.CommonIcons.female16.Clone
		' Unlike the four images above, this one is stored without Clone.
		cached_rsc_i_alerter = My.Resources.CommonIcons.i_alerter
	End Sub

	Friend Sub PreloadSettings()
		cached_set_AstrologyEnabled = My.Settings.AstrologyEnabled
	End Sub

	Friend Sub PreloadFileGraphics()
		Dim image_icon_set_zodiac_sign As String
		For image_icon_set_zodiac_sign_index As Int32 = 1 To 12
			' Files are named 1.ico to 12.ico in the folder of the configured set, and file n goes
			' to slot n-1, so 1.ico lands at index 0. A missing file makes the Icon constructor
			' throw and stops the loop.
			image_icon_set_zodiac_sign = Application.StartupPath & "\Graphics\Zodiac\ui\" & My.Settings.AstrologyUIZodiacSet & "\" & image_icon_set_zodiac_sign_index & ".ico"
			cached_rsc_SunZodiacSignsImageSetImages16(image_icon_set_zodiac_sign_index - 1) = New Icon(image_icon_set_zodiac_sign, New Size(16, 16))
		Next
		' The dictionary is only cleared here, so a reload discards any entries added elsewhere.
		With cached_rsc_ImageSetsIcons
			.Clear()
		End With
	End Sub
End Module
