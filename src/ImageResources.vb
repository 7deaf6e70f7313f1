' No art is in the repository: each image is a blank placeholder.
Namespace Global

    Friend Module ImageResources

        Friend ReadOnly Help As Image = New Bitmap(16, 16)
        Friend ReadOnly Save As Image = New Bitmap(16, 16)
        Friend ReadOnly Load As Image = New Bitmap(16, 16)
        Friend ReadOnly NORLETEC_logo_icon_small As Image = New Bitmap(16, 16)
        Friend ReadOnly eRCM_PV_Cards_Splash_2023 As Image = New Bitmap(16, 16)

    End Module

End Namespace
