' Copies the format strings held in each text box's AccessibleDescription into the matching format
' fields of TPF_Defaut.TPF_EOR, picking array slots through I.
Partial Friend Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form


    Public Sub Actualise_Format()
        With TPF_Defaut.TPF_EOR
            ' Slot 0 gets the alkali formats, slot 1 surfactant and slot 2 polymer; slot 3 gets
            ' only its initial-concentration format, from the salinity box.
            I = 0
            .Cmax_F(I) = txtCmax_Alkali.AccessibleDescription
            .C_initial_F(I) = txtC_initial_Alkali.AccessibleDescription
            .b_F(I) = txtb_Alkali.AccessibleDescription

            I = 1
            .Cmax_F(I) = txtCmax_Surfactant.AccessibleDescription
            .C_initial_F(I) = txtC_initial_Surfactant.AccessibleDescription
            .b_F(I) = txtb_Surfactant.AccessibleDescription

            I = 2
            .Cmax_F(I) = txtCmax_Polymer.AccessibleDescription
            .C_initial_F(I) = txtC_initial_Polymer.AccessibleDescription
            .b_F(I) = txtb_Polymer.AccessibleDescription

            .Rho_s_F = txtRock_Density.AccessibleDescription
            .Pc_IFT_F = txtPc_IFT.AccessibleDescription
            ' The volume exclusion format goes into slot 2 by a fixed index, not through I.
            .Fex_F(2) = txtVolume_exclusion.AccessibleDescription

            I = 3
            .C_initial_F(I) = txtC_initial_Salinity.AccessibleDescription
            .LS_F = txtLS.AccessibleDescription
            .HS_F = txtHS.AccessibleDescription

        End With
    End Sub
End Class
