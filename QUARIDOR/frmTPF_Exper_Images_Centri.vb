' Builds the picture shown in PictCentri from the CentriType and DisplacementType of
' TPF_Defaut.TPF_flow, and attaches the form to frmGEN_Main as an MDI child. Affiche_Centri
' renders a hidden template picture box into a bitmap, writes the two fluid names where the
' matching labels sit, and hands that bitmap to PictCentri. Option Compare Text makes every Select
' Case match ignore case, so "TOP" with "Imbibition" still takes the top/imbibition branch.
Option Compare Text

Friend Class frmTPF_Exper_Images_Centri
    Inherits Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmGEN_Main
        ' Showing the parent after setting MdiParent makes sure the MDI container is visible when
        ' this child form appears.
        My.Forms.frmGEN_Main.Show()
    End Sub

    ''' <summary>
    ''' Replaces PictCentri's image on each call. If CentriType or DisplacementType matches no Case,
    ''' PictCentri is left showing the blank image.
    ''' </summary>
    Public Sub Affiche_Centri()

        Dim haut, gauche, hautnr, gauchenr As Integer
        Dim bm As Bitmap
        Dim g As Graphics
        Dim police As New Font("Arial", 10)
        Dim police12 As New Font("Arial", 12)
        Dim ancienne As Image
        With TPF_Defaut.TPF_flow
            ' The previous image is detached before it is disposed, so PictCentri never holds a
            ' disposed image. PictBlanc's image is excluded because it is shared and is reused as
            ' the blank on every later call.
            ancienne = PictCentri.Image
            PictCentri.Image = PictBlanc.Image
            If ancienne IsNot Nothing AndAlso ancienne IsNot PictBlanc.Image Then ancienne.Dispose()
            Select Case .CentriType
                Case "horizontal"
                    bm = New Bitmap(PictCentri.Width, PictCentri.Height)
                    ' PictCentri shows the blank image at this point, so the rendered bitmap gives
                    ' a blank background of PictCentri's own size for the text.
                    PictCentri.DrawToBitmap(bm, PictCentri.ClientRectangle)
                    g = Graphics.FromImage(bm)
                    'Color Label to bitmap
                    g.DrawString("the two fluids have the same densities", police12, Brushes.Black, New PointF(10, 60))
                    g.Dispose()
                    ' PictCentri now owns the bitmap, and the next call disposes it at the top of
                    ' the method.
                    PictCentri.Image = bm
                    bm = Nothing

                Case "top"

                    Select Case .DisplacementType
                        Case "drainage"
                            ' The label's Left and Top are used directly as pixel positions in the
                            ' template bitmap, with no offset. The name therefore lands where the
                            ' label sits relative to its own container.
                            gauche = lblRefFluid_Centri_D_T.Left
                            haut = lblRefFluid_Centri_D_T.Top
                            gauchenr = lblNonRefFluid_Centri_D_T.Left
                            hautnr = lblNonRefFluid_Centri_D_T.Top
                            bm = New Bitmap(PictCentri_D_T.Width, PictCentri_D_T.Height)
                            PictCentri_D_T.DrawToBitmap(bm, PictCentri_D_T.ClientRectangle)
                            ' The bitmap has the template's size, not PictCentri's, so stretching
                            ' makes it fill the display box.
                            PictCentri.SizeMode = PictureBoxSizeMode.StretchImage
                            g = Graphics.FromImage(bm)
                            'Color Label to bitmap
                            g.DrawString(GEN_Defaut.RefFluid.Name, police, Brushes.Black, New PointF(gauche, haut))
                            g.DrawString(GEN_Defaut.NonRefFluid.Name, police, Brushes.Black, New PointF(gauchenr, hautnr))
                            g.Dispose()
                            PictCentri.Image = bm
                            bm = Nothing

                        Case "imbibition"
                            ' Same steps as drainage, but the labels and template are the
                            ' imbibition ones.
                            gauche = lblRefFluid_centri_I_T.Left
                            haut = lblRefFluid_centri_I_T.Top
                            gauchenr = lblNonRefFluid_centri_I_T.Left
                            hautnr = lblNonRefFluid_centri_I_T.Top
                            bm = New Bitmap(PictCentri_I_T.Width, PictCentri_I_T.Height)
                            PictCentri_I_T.DrawToBitmap(bm, PictCentri_I_T.ClientRectangle)
                            PictCentri.SizeMode = PictureBoxSizeMode.StretchImage
                            g = Graphics.FromImage(bm)
                            'Color Label to bitmap
                            g.DrawString(GEN_Defaut.RefFluid.Name, police, Brushes.Black, New PointF(gauche, haut))
                            g.DrawString(GEN_Defaut.NonRefFluid.Name, police, Brushes.Black, New PointF(gauchenr, hautnr))
                            g.Dispose()
                            PictCentri.Image = bm
                            bm = Nothing
                    End Select

                Case "bottom"
                    ' The bottom branches repeat the top ones, each with its own labels and
                    ' template picture box.
                    Select Case .DisplacementType
                        Case "drainage"
                            gauche = lblRefFluid_centri_D_B.Left
                            haut = lblRefFluid_centri_D_B.Top
                            gauchenr = lblNonRefFluid_centri_D_B.Left
                            hautnr = lblNonRefFluid_centri_D_B.Top
                            bm = New Bitmap(PictCentri_D_B.Width, PictCentri_D_B.Height)
                            PictCentri_D_B.DrawToBitmap(bm, PictCentri_D_B.ClientRectangle)
                            PictCentri.SizeMode = PictureBoxSizeMode.StretchImage
                            g = Graphics.FromImage(bm)
                            'Color Label to bitmap
                            g.DrawString(GEN_Defaut.RefFluid.Name, police, Brushes.Black, New PointF(gauche, haut))
                            g.DrawString(GEN_Defaut.NonRefFluid.Name, police, Brushes.Black, New PointF(gauchenr, hautnr))
                            g.Dispose()
                            PictCentri.Image = bm
                            bm = Nothing

                        Case "imbibition"
                            gauche = lblRefFluid_Centri_I_B.Left
                            haut = lblRefFluid_Centri_I_B.Top
                            gauchenr = lblNonRefFluid_Centri_I_B.Left
                            hautnr = lblNonRefFluid_Centri_I_B.Top
                            bm = New Bitmap(PictCentri_I_B.Width, PictCentri_I_B.Height)
                            PictCentri_I_B.DrawToBitmap(bm, PictCentri_I_B.ClientRectangle)
                            PictCentri.SizeMode = PictureBoxSizeMode.StretchImage
                            g = Graphics.FromImage(bm)
                            'Color Label to bitmap
                            g.DrawString(GEN_Defaut.RefFluid.Name, police, Brushes.Black, New PointF(gauche, haut))
                            g.DrawString(GEN_Defaut.NonRefFluid.Name, police, Brushes.Black, New PointF(gauchenr, hautnr))
                            g.Dispose()
                            PictCentri.Image = bm
                            bm = Nothing
                    End Select
            End Select
        End With
        ' Only the fonts are released here. The finished bitmap belongs to PictCentri until it is
        ' replaced on the next call.
        police.Dispose()
        police12.Dispose()
    End Sub


End Class
