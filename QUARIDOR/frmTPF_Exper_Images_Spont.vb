' Builds the spontaneous-displacement picture for this form from TPF_flow settings.
' Affiche_Spontaneous picks one of six template picture boxes by DisplacementType and GravityType
' and renders it into a new bitmap. It then writes a fluid name onto the bitmap at a label's
' position and shows it stretched in PictSpontaneous. Because of Option Compare Text, the string
' cases match regardless of letter case. The previous bitmap is disposed on the next call.
Option Compare Text

Partial Friend Class frmTPF_Exper_Images_Spont

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        '   This call is required by the Windows Form Designer.

        InitializeComponent()
        ' Setting MdiParent after InitializeComponent makes the form a child window of
        ' frmGEN_Main. The main form is shown so the child has a visible container.
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
        '   Add any initialization after the InitializeComponent() call.

    End Sub

    '   ====================================================================================================================================
    Public Sub Affiche_Spontaneous()
        ' Left/Top of the two labels are reused directly as pixel coordinates inside the template
        ' bitmap. For example, if lblNonRefFluid is at (120, 40), the drainage text is drawn
        ' starting at bitmap pixel (120, 40).
        Dim X3, Y3, X2, Y2 As Integer
        X3 = lblRefFluid.Left
        Y3 = lblRefFluid.Top
        X2 = lblNonRefFluid.Left
        Y2 = lblNonRefFluid.Top
        Dim bm As Bitmap
        Dim grph As Graphics
        With TPF_flow
            ' The current image is captured before swapping in the blank one, so the picture box
            ' never shows an image that has already been disposed.
            Dim OldImage As Image = PictSpontaneous.Image
            PictSpontaneous.Image = PictBlanc.Image
            ' PictBlanc.Image is shared with the blank template and must survive, so only other
            ' images are disposed. If neither Select matches, the blank image stays displayed.
            If OldImage IsNot Nothing AndAlso OldImage IsNot PictBlanc.Image Then OldImage.Dispose()
            Select Case .DisplacementType
                Case "drainage"
                    Select Case .GravityType
                        Case "horizontal"
                            PictSpontaneous.Image = pict_D_H.BackgroundImage
                            bm = New Bitmap(pict_D_H.Width, pict_D_H.Height)
                            ' DrawToBitmap copies the template control as it appears, including
                            ' its background image and child controls, into bm at the control's
                            ' full size.
                            pict_D_H.DrawToBitmap(bm, pict_D_H.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                ' Drainage cases label the non-reference fluid at lblNonRefFluid's
                                ' position. The Using block frees the font and brush right after
                                ' drawing.
                                grph.DrawString(NonRefFluid.Name, fnt, brsh, New Point(X2, Y2))
                            End Using
                            ' The Graphics is released before bm is handed to the picture box.
                            ' From here on the picture box holds bm, and the next call disposes
                            ' it.
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            ' Only the local reference is cleared; the bitmap stays alive through
                            ' PictSpontaneous.Image.
                            bm = Nothing
                        Case "top"
                            PictSpontaneous.Image = pict_D_T.Image
                            bm = New Bitmap(pict_D_T.Width, pict_D_T.Height)
                            pict_D_T.DrawToBitmap(bm, pict_D_T.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                grph.DrawString(NonRefFluid.Name, fnt, brsh, New Point(X2, Y2))
                            End Using
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            bm = Nothing
                        Case "bottom"
                            PictSpontaneous.Image = pict_D_B.Image
                            bm = New Bitmap(pict_D_B.Width, pict_D_B.Height)
                            pict_D_B.DrawToBitmap(bm, pict_D_B.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                grph.DrawString(NonRefFluid.Name, fnt, brsh, New Point(X2, Y2))
                            End Using
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            bm = Nothing
                    End Select
                ' Imbibition mirrors drainage but writes RefFluid's name at lblRefFluid's
                ' position. For example, "Imbibition" with "TOP" selects pict_I_T and draws the
                ' name at (lblRefFluid.Left, lblRefFluid.Top).
                Case "imbibition"
                    Select Case .GravityType
                        Case "horizontal"
                            PictSpontaneous.Image = pict_I_H.BackgroundImage
                            bm = New Bitmap(pict_I_H.Width, pict_I_H.Height)
                            pict_I_H.DrawToBitmap(bm, pict_I_H.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                grph.DrawString(RefFluid.Name, fnt, brsh, New Point(X3, Y3))
                            End Using
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            bm = Nothing
                        Case "top"
                            PictSpontaneous.Image = pict_I_T.Image
                            bm = New Bitmap(pict_I_T.Width, pict_I_T.Height)
                            pict_I_T.DrawToBitmap(bm, pict_I_T.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                grph.DrawString(RefFluid.Name, fnt, brsh, New Point(X3, Y3))
                            End Using
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            bm = Nothing
                        Case "bottom"
                            PictSpontaneous.Image = pict_I_B.Image
                            bm = New Bitmap(pict_I_B.Width, pict_I_B.Height)
                            ' The bottom template is captured at its own width and height.
                            ' StretchImage then scales it to fit PictSpontaneous.
                            pict_I_B.DrawToBitmap(bm, pict_I_B.ClientRectangle)
                            PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                            grph = Graphics.FromImage(bm)
                            Using fnt As New Font("Arial", 10), brsh As New SolidBrush(Color.Black)
                                grph.DrawString(RefFluid.Name, fnt, brsh, New Point(X3, Y3))
                            End Using
                            grph.Dispose()
                            PictSpontaneous.Image = bm
                            bm = Nothing
                    End Select
            End Select
        End With
    End Sub

End Class
