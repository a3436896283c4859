''' <summary>
''' Rearranges the main window's profile selector, then checks the profiles listed by the active
''' document's series.
''' </summary>
Module RefreshUI

    Friend Sub RefreshProfiles()
        With My.Forms.fMain.cProfileSelector
            .OrganizeProfiles()
            .CheckProfiles(My.Forms.fMain.ActiveDocument.SharedInfo.Series.ProfilesKeys)
        End With
    End Sub

End Module
