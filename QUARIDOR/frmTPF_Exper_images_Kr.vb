Option Compare Text

Friend Class frmTPF_Exper_images_Kr
    Inherits System.Windows.Forms.Form

    Sub New()
        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

        'Form Me deviant un enfant de l'écran principal
        Me.MdiParent = frmGEN_Main
        ' The form is parented to the main MDI window, which is shown here so the child has a
        ' visible host.
        frmGEN_Main.Show()
    End Sub

    ''' <summary>
    ''' Option Compare Text makes every string test here case-insensitive, so "Gas" or "TOP" still
    ''' match.
    ''' </summary>
    Sub Affiche_KrSS() ' Affiche l'image kr en SS
        With TPF_Defaut.TPF_flow
            Dim bmp As Bitmap
            Dim g As Graphics

            ' The panel background is reset to the blank image before DrawToBitmap, so each
            ' capture starts from an empty frame.
            PictKr.BackgroundImageLayout = ImageLayout.None
            PictKr.BackgroundImage = Me.PictBlanc.Image

            'vérifie si l'experience utilise un facteur de Klinkenberg
            If (GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2") And (TPF_Defaut.TPF_flow.ExperimentSousType_In = "PnQr") Then ' si c'est une experience avec pression al'entree (Pn)
                'l'image de l'entree prend la  couleur du Fluide NW
                Me.PictIn.Image = Me.pictIn_rn_Gas.Image
            Else
                Me.PictIn.Image = Me.pictIn_rn.Image
            End If


            ' A GravityType outside these three values leaves pictCell with whatever image it
            ' already held.
            Select Case .GravityType
                Case "horizontal"
                    'l'image du bloc echantillon est horizontale
                    Me.pictCell.Image = Me.pictcell_H.Image

                Case "top"
                    'l'image du bloc echantillon est vers le haut
                    Me.pictCell.Image = Me.pictcell_T.Image

                Case "bottom"
                    'l'image du bloc echantillon est vers le bas
                    Me.pictCell.Image = Me.pictcell_B.Image
            End Select


            ' Equal densities fall to the Else branch and show the heavy outlet image.
            If GEN_Defaut.RefFluid.Density_SI > GEN_Defaut.NonRefFluid.Density_SI Then
                ' Fluide de reference leger / Fluide non reference lourd
                Me.pictOut.Image = Me.pictOut_light.Image

            Else ' Fluide de reference lourd / Fluide non reference leger
                Me.pictOut.Image = Me.pictOut_heavy.Image
            End If

            'Cas Gaz
            If GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2" Then
                ' This runs after the density test so that a gas or CO2 non-reference fluid always
                ' overrides the light or heavy outlet image.
                Me.pictOut.Image = Me.pictOut_Gas.Image
            End If

            ' The bitmap takes the panel size, 306 x 153, which three 102-wide tiles at x = 0, 102
            ' and 204 fill exactly. Resizing PictKr without changing the tile sizes leaves a gap
            ' or crops the outlet.
            bmp = New Bitmap(Me.PictKr.Width, Me.PictKr.Height)
            Me.PictKr.DrawToBitmap(bmp, Me.PictKr.ClientRectangle)
            g = Graphics.FromImage(bmp)

            ' Reference and non-reference names are written at y = 25 and y = 110 on the inlet
            ' tile.
            g.DrawImage(Me.PictIn.Image, 0, 0, 102, 153)
            g.DrawImage(Me.pictCell.Image, 102, 0, 102, 153)
            g.DrawImage(Me.pictOut.Image, 102 * 2, 0, 102, 153)
            Using fnt As New Font("Arial", 10), br As New SolidBrush(System.Drawing.Color.Black)
                g.DrawString(GEN_Defaut.RefFluid.Name, fnt, br, New PointF(30, 25))
                g.DrawString(GEN_Defaut.NonRefFluid.Name, fnt, br, New PointF(30, 110))
            End Using

            'dessine la vanne du Fluide ref (vanne ouverte)
            g.DrawImage(Me.pictVanne.Image, 98, 71, 14, 14)

            'dessine la vanne du Fluide non ref (vanne ouverte)
            g.DrawImage(Me.pictVanne.Image, 202, 71, 14, 14)

            g.Dispose()
            Dim oldImg As Image = Me.PictBoxKr.Image
            Me.PictBoxKr.Image = bmp
            If oldImg IsNot Nothing Then oldImg.Dispose()
            bmp = Nothing
        End With
    End Sub
    Sub Affiche_KrUSS() 'affiche l'image KR en USS
        With TPF_Defaut.TPF_flow
            Dim bmp As Bitmap
            Dim g As Graphics

            PictKr.BackgroundImageLayout = ImageLayout.None
            PictKr.BackgroundImage = Me.PictBlanc.Image


            ' Any other DisplacementType leaves PictIn unchanged, and the label step below draws
            ' no fluid name either.
            Select Case .DisplacementType
                Case "drainage", "cycle"
                    'vérifie si l'experience utilise un facteur de Klinkenberg
                    If (GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2") And (TPF_Defaut.TPF_flow.ExperimentSousType_In = "PnQr") Then ' si c'est une experience avec pression à l'entree (Pn)
                        'l'image de l'entree prend la  couleur du Fluide NW
                        Me.PictIn.Image = Me.pictIn_n_Gas.Image
                    Else
                        Me.PictIn.Image = Me.pictIn_n.Image
                    End If
                Case "imbibition"
                    'l'image de l'entree prend la  couleur du Fluide Wt
                    Me.PictIn.Image = Me.pictIn_r.Image
            End Select


            Select Case .GravityType
                Case "horizontal"
                    'l'image du bloc echantillon est horizontale
                    Me.pictCell.Image = Me.pictcell_H.Image

                Case "top"
                    'l'image du bloc echantillon est vers le haut
                    Me.pictCell.Image = Me.pictcell_T.Image

                Case "bottom"
                    'l'image du bloc echantillon est vers le bas
                    Me.pictCell.Image = Me.pictcell_B.Image
            End Select


            If GEN_Defaut.RefFluid.Density_SI > GEN_Defaut.NonRefFluid.Density_SI Then
                ' Fluide de reference leger / Fluide non reference lourd
                Me.pictOut.Image = Me.pictOut_light.Image

            Else ' Fluide de reference lourd / Fluide non reference leger
                Me.pictOut.Image = Me.pictOut_heavy.Image
            End If

            'Cas Gaz
            If GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2" Then
                Me.pictOut.Image = Me.pictOut_Gas.Image
            End If

            bmp = New Bitmap(Me.PictKr.Width, Me.PictKr.Height)
            Me.PictKr.DrawToBitmap(bmp, Me.PictKr.ClientRectangle)
            g = Graphics.FromImage(bmp)

            g.DrawImage(Me.PictIn.Image, 0, 0, 102, 153)
            g.DrawImage(Me.pictCell.Image, 102, 0, 102, 153)
            g.DrawImage(Me.pictOut.Image, 102 * 2, 0, 102, 153)
            Select Case .DisplacementType
                Case "drainage", "cycle"
                    'l'image de l'entree prend la  couleur du Fluide NW
                    Using fnt As New Font("Arial", 10), br As New SolidBrush(System.Drawing.Color.Black)
                        g.DrawString(GEN_Defaut.NonRefFluid.Name, fnt, br, New PointF(30, 90))
                    End Using

                Case "imbibition"
                    'l'image de l'entree prend la  couleur du Fluide Wt
                    Using fnt As New Font("Arial", 10), br As New SolidBrush(System.Drawing.Color.Black)
                        g.DrawString(GEN_Defaut.RefFluid.Name, fnt, br, New PointF(30, 90))
                    End Using
            End Select

            'dessine la vanne du Fluide ref (vanne ouverte)
            g.DrawImage(Me.pictVanne.Image, 98, 71, 14, 14)

            'dessine la vanne du Fluide non ref (vanne ouverte)
            g.DrawImage(Me.pictVanne.Image, 202, 71, 14, 14)

            g.Dispose()
            Dim oldImg As Image = Me.PictBoxKr.Image
            Me.PictBoxKr.Image = bmp
            If oldImg IsNot Nothing Then oldImg.Dispose()
            bmp = Nothing
        End With

    End Sub
End Class
