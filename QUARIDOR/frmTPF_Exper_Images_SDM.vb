' Renders a three-panel diagram (inlet, cell, outlet) into PictBoxSDM as one bitmap, in a Pos and
' a Neg variant. Both variants read the flow's GravityType from TPF_Defaut.TPF_flow and the names
' and densities of the two fluids from GEN_Defaut, then pick panel images from hidden picture
' boxes on the form. Option Compare Text makes the checks against "gas", "CO2" and the gravity
' strings case-insensitive.
Option Compare Text
Friend Class frmTPF_Exper_Images_SDM
    Inherits System.Windows.Forms.Form

#Region "Methodes"
#Region "Affichage Images"
    ''' <summary>
    ''' Picks the three panel images, paints PictSDM's blank background into a new bitmap, then
    ''' overlays the panels, fluid labels and valve icons before swapping the bitmap into
    ''' PictBoxSDM.
    ''' </summary>
    Public Sub Affiche_SDM_Pos()
        Dim MyBitmap As System.Drawing.Bitmap
        Dim objGraphics As Drawing.Graphics

        With TPF_Defaut.TPF_flow

            ' Stretch here, while the Neg variant uses None, so the blank background is scaled to
            ' fill the box only in this variant.
            PictSDM.BackgroundImageLayout = ImageLayout.Stretch
            PictSDM.BackgroundImage = PictBlanc.Image


            PictIn.Image = pictIn_Pos.Image
            If GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2" Then PictIn.Image = pictIn_Pos_Gas.Image
            ' A GravityType matching none of the three cases leaves PictCell with whatever image
            ' it already held.
            Select Case .GravityType
                Case "horizontal"
                    PictCell.Image = pictcell_H.Image
                Case "top"
                    PictCell.Image = pictcell_T.Image
                Case "bottom"
                    PictCell.Image = pictcell_B.Image
            End Select
            ' Equal densities fall to the Else branch and select the heavy outlet image.
            If (GEN_Defaut.RefFluid.Density_SI > GEN_Defaut.NonRefFluid.Density_SI) Then
                PictOut.Image = pictOut_Pos_Light.Image
            Else
                PictOut.Image = pictOut_Pos_Heavy.Image
            End If
            ' Must run after the density choice so that a gas or CO2 non-reference fluid overrides
            ' it.
            If GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2" Then PictOut.Image = pictOut_Pos_Gas.Image

            MyBitmap = New Bitmap(PictSDM.Width, PictSDM.Height)
            'Dessin Image du Bitmap
            PictSDM.DrawToBitmap(MyBitmap, PictSDM.ClientRectangle)

            objGraphics = Drawing.Graphics.FromImage(MyBitmap)

            ' Panels are 102 x 153 placed side by side at x = 0, 102 and 204, giving a
            ' 306-pixel-wide strip; anything outside PictSDM's size is clipped.
            objGraphics.DrawImage(PictIn.Image, 0, 0, 102, 153)
            objGraphics.DrawImage(PictCell.Image, 102, 0, 102, 153)
            objGraphics.DrawImage(PictOut.Image, 204, 0, 102, 153)

            Using fnt As New Font("Arial", 10), brs As New SolidBrush(Drawing.Color.Black)
                ' The reference fluid is labelled over the outlet panel and the non-reference
                ' fluid over the inlet panel; the Neg variant swaps them.
                objGraphics.DrawString(GEN_Defaut.RefFluid.Name, fnt, brs, New System.Drawing.Point(230, 16))
                objGraphics.DrawString(GEN_Defaut.NonRefFluid.Name, fnt, brs, New System.Drawing.Point(40, 90))
            End Using

            ' Valve icons straddle the panel seams: x 98 to 110 crosses 102, and x 202 to 214
            ' crosses 204.
            objGraphics.DrawImage(pictVanne.Image, 98, 71, 12, 12)
            objGraphics.DrawImage(pictVanne.Image, 202, 36, 12, 12)
            objGraphics.DrawImage(pictVanne.Image, 202, 91, 12, 12)
            objGraphics.Dispose()


            ' The old image is disposed only after the new bitmap is assigned, so the box never
            ' shows a disposed image and repeated calls do not pile up bitmaps.
            Dim OldImage As System.Drawing.Image = PictBoxSDM.Image
            PictBoxSDM.Image = MyBitmap
            If OldImage IsNot Nothing Then OldImage.Dispose()
            MyBitmap = Nothing

        End With
    End Sub

    ''' <summary>
    ''' Same composition as Affiche_SDM_Pos but with the Neg images and the two fluid labels placed
    ''' the other way round.
    ''' </summary>
    Public Sub Affiche_SDM_Neg()
        Dim MyBitmap As System.Drawing.Bitmap
        Dim objGraphics As Drawing.Graphics

        With TPF_Defaut.TPF_flow
            PictSDM.BackgroundImageLayout = ImageLayout.None
            PictSDM.BackgroundImage = PictBlanc.Image

            ' Unlike the Pos variant, the inlet image has no gas or CO2 override.
            PictIn.Image = pictIn_Neg.Image

            Select Case .GravityType
                Case "horizontal"
                    PictCell.Image = pictcell_H.Image
                Case "top"
                    PictCell.Image = pictcell_T.Image
                Case "bottom"
                    PictCell.Image = pictcell_B.Image
            End Select

            If (GEN_Defaut.RefFluid.Density_SI > GEN_Defaut.NonRefFluid.Density_SI) Then
                PictOut.Image = pictOut_Neg_Light.Image
            Else
                PictOut.Image = pictOut_Neg_Heavy.Image
            End If
            If GEN_Defaut.NonRefFluid.Name = "gas" Or GEN_Defaut.NonRefFluid.Name = "CO2" Then PictOut.Image = pictOut_Neg_Gas.Image

            MyBitmap = New Bitmap(PictSDM.Width, PictSDM.Height)
            'Dessin Image du Bitmap
            PictSDM.DrawToBitmap(MyBitmap, PictSDM.ClientRectangle)

            objGraphics = Drawing.Graphics.FromImage(MyBitmap)

            objGraphics.DrawImage(PictIn.Image, 0, 0, 102, 153)
            objGraphics.DrawImage(PictCell.Image, 102, 0, 102, 153)
            objGraphics.DrawImage(PictOut.Image, 204, 0, 102, 153)


            Using fnt As New Font("Arial", 10), brs As New SolidBrush(Drawing.Color.Black)
                ' Non-reference fluid now sits over the outlet panel and the reference fluid over
                ' the inlet panel.
                objGraphics.DrawString(GEN_Defaut.NonRefFluid.Name, fnt, brs, New System.Drawing.Point(230, 16))
                objGraphics.DrawString(GEN_Defaut.RefFluid.Name, fnt, brs, New System.Drawing.Point(40, 90))
            End Using

            objGraphics.DrawImage(pictVanne.Image, 98, 71, 12, 12)
            objGraphics.DrawImage(pictVanne.Image, 202, 36, 12, 12)
            objGraphics.DrawImage(pictVanne.Image, 202, 91, 12, 12)
            objGraphics.Dispose()

            ' Swaps in the new bitmap and releases the previous one, as in the Pos variant.
            Dim OldImage As System.Drawing.Image = PictBoxSDM.Image
            PictBoxSDM.Image = MyBitmap
            If OldImage IsNot Nothing Then OldImage.Dispose()
            MyBitmap = Nothing
        End With

    End Sub
#End Region
#End Region

End Class
