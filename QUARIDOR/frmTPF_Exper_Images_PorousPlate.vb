' Builds the porous-plate picture shown in PictPorousPlate from one of six template picture boxes,
' chosen by TPF_flow's gravity orientation and displacement type. The chosen template is rendered
' into a new bitmap. The names of RefFluid and NonRefFluid are written onto it at the positions of
' that template's two labels, and the bitmap then replaces the displayed image. Each call first
' swaps in PictBlanc's image and disposes the previous picture, so repeated calls do not keep old
' bitmaps alive. Option Compare Text makes the Select Case string matches below case-insensitive,
' so "Top" selects the same branch as "top".
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmTPF_Exper_Images_PorousPlate
		Inherits System.Windows.Forms.Form

	''' <summary>
	''' Every branch follows the same steps and differs only in which template picture box and label
	''' pair it reads. A gravity or displacement value that matches no Case leaves PictBlanc's image
	''' on screen. For example, GravityType "bottom" with DisplacementType "cycle" uses
	''' PictPorousPlate_D_B and the _D_B labels, because cycle shares the drainage template.
	''' </summary>
	Public Sub Affiche_PorousPlate()
        ' Label Left and Top values are used unchanged as pixel coordinates on the template-sized
        ' bitmap, so moving a label in the designer moves where its fluid name is drawn.
        Dim XRef, YRef, XNonRef, YNonRef As Integer
        Dim BtmpTxt As System.Drawing.Bitmap
        Dim GrphTxt As System.Drawing.Graphics
        With TPF_flow

            ' The current image is captured before being replaced, so it is disposed only after
            ' nothing displays it any more.
            Dim OldImage As System.Drawing.Image = PictPorousPlate.Image
            PictPorousPlate.Image = PictBlanc.Image
            ' PictBlanc's image is still in use by PictBlanc and must not be disposed. Any other
            ' previous image is a bitmap created by an earlier call of this method.
            If OldImage IsNot Nothing AndAlso OldImage IsNot PictBlanc.Image Then OldImage.Dispose()
            Select Case .GravityType
                Case "horizontal"
                    Select Case .DisplacementType
                        Case "drainage", "cycle"
                            XRef = lblRefFluid_PorousPlate_D_H.Left
                            YRef = lblRefFluid_PorousPlate_D_H.Top
                            XNonRef = lblNonRefFluid_PorousPlate_D_H.Left
                            YNonRef = lblNonRefFluid_PorousPlate_D_H.Top
                            ' The bitmap has the template's outer size, and DrawToBitmap paints
                            ' the template's current appearance into it, including any image the
                            ' template holds.
                            BtmpTxt = New System.Drawing.Bitmap(pictPorousPlate_D_H.Width, pictPorousPlate_D_H.Height)
                            pictPorousPlate_D_H.DrawToBitmap(BtmpTxt, pictPorousPlate_D_H.ClientRectangle)
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            ' Font and brush are released at End Using. Arial 10 in black is
                            ' repeated in all six branches, so a style change must be made in each
                            ' of them.
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            ' The Graphics is released once drawing is complete and before the
                            ' bitmap is handed to the display.
                            GrphTxt.Dispose()
                            ' StretchImage scales the template-sized bitmap to whatever size
                            ' PictPorousPlate has, so label coordinates scale with it.
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            PictPorousPlate.Image = BtmpTxt
                            ' Ownership of the bitmap passes to PictPorousPlate, and the next call
                            ' releases it through OldImage.
                            BtmpTxt = Nothing
                        ' Imbibition uses its own template and label pair. The steps match the
                        ' drainage branch, except that SizeMode is set before drawing rather than
                        ' after.
                        Case "imbibition"
                            XRef = lblRefFluid_PorousPlate_I_H.Left
                            YRef = lblRefFluid_PorousPlate_I_H.Top
                            XNonRef = lblNonRefFluid_PorousPlate_I_H.Left
                            YNonRef = lblNonRefFluid_PorousPlate_I_H.Top
                            BtmpTxt = New System.Drawing.Bitmap(pictPorousPlate_I_H.Width, pictPorousPlate_I_H.Height)
                            pictPorousPlate_I_H.DrawToBitmap(BtmpTxt, pictPorousPlate_I_H.ClientRectangle)
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            GrphTxt.Dispose()
                            PictPorousPlate.Image = BtmpTxt
                            BtmpTxt = Nothing
                    End Select
                ' Top gravity repeats the same pattern with the _D_T and _I_T controls.
                Case "top"
                    Select Case .DisplacementType
                        Case "drainage", "cycle"
                            XRef = lblRefFluid_PorousPlate_D_T.Left
                            YRef = lblRefFluid_PorousPlate_D_T.Top
                            XNonRef = lblNonRefFluid_PorousPlate_D_T.Left
                            YNonRef = lblNonRefFluid_PorousPlate_D_T.Top
                            BtmpTxt = New System.Drawing.Bitmap(pictPorousPlate_D_T.Width, pictPorousPlate_D_T.Height)
                            pictPorousPlate_D_T.DrawToBitmap(BtmpTxt, pictPorousPlate_D_T.ClientRectangle)
                            ' Setting SizeMode here rather than after drawing makes no difference,
                            ' because the image is assigned only after the text is drawn.
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            GrphTxt.Dispose()
                            PictPorousPlate.Image = BtmpTxt
                            BtmpTxt = Nothing
                        Case "imbibition"
                            XRef = lblRefFluid_PorousPlate_I_T.Left
                            YRef = lblRefFluid_PorousPlate_I_T.Top
                            XNonRef = lblNonRefFluid_PorousPlate_I_T.Left
                            YNonRef = lblNonRefFluid_PorousPlate_I_T.Top
                            BtmpTxt = New System.Drawing.Bitmap(pictPorousPlate_I_T.Width, pictPorousPlate_I_T.Height)
                            pictPorousPlate_I_T.DrawToBitmap(BtmpTxt, pictPorousPlate_I_T.ClientRectangle)
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            GrphTxt.Dispose()
                            PictPorousPlate.Image = BtmpTxt
                            BtmpTxt = Nothing
                    End Select
                ' Bottom gravity repeats the pattern with the _D_B and _I_B controls. Its drainage
                ' template is PictPorousPlate_D_B and its imbibition template is
                ' pictporousPlate_I_B.
                Case "bottom"
                    Select Case .DisplacementType
                        Case "drainage", "cycle"
                            XRef = lblRefFluid_PorousPlate_D_B.Left
                            YRef = lblRefFluid_PorousPlate_D_B.Top
                            XNonRef = lblNonRefFluid_PorousPlate_D_B.Left
                            YNonRef = lblNonRefFluid_PorousPlate_D_B.Top
                            BtmpTxt = New System.Drawing.Bitmap(PictPorousPlate_D_B.Width, PictPorousPlate_D_B.Height)
                            PictPorousPlate_D_B.DrawToBitmap(BtmpTxt, PictPorousPlate_D_B.ClientRectangle)
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            GrphTxt.Dispose()
                            PictPorousPlate.Image = BtmpTxt
                            BtmpTxt = Nothing
                        Case "imbibition"
                            XRef = lblRefFluid_PorousPlate_I_B.Left
                            YRef = lblRefFluid_PorousPlate_I_B.Top
                            XNonRef = lblNonRefFluid_PorousPlate_I_B.Left
                            YNonRef = lblNonRefFluid_PorousPlate_I_B.Top
                            ' Control names are case-insensitive in Visual Basic, so the differing
                            ' capitalisation of these template names has no effect.
                            BtmpTxt = New System.Drawing.Bitmap(pictporousPlate_I_B.Width, pictporousPlate_I_B.Height)
                            pictporousPlate_I_B.DrawToBitmap(BtmpTxt, pictporousPlate_I_B.ClientRectangle)
                            PictPorousPlate.SizeMode = PictureBoxSizeMode.StretchImage
                            GrphTxt = Graphics.FromImage(BtmpTxt)
                            Using TxtFont As New System.Drawing.Font("Arial", 10), TxtBrush As New SolidBrush(Color.Black)
                                GrphTxt.DrawString(RefFluid.Name, TxtFont, TxtBrush, New Point(XRef, YRef))
                                GrphTxt.DrawString(NonRefFluid.Name, TxtFont, TxtBrush, New Point(XNonRef, YNonRef))
                            End Using
                            GrphTxt.Dispose()
                            ' After any matched branch, PictPorousPlate holds a freshly built
                            ' bitmap that the next call will dispose.
                            PictPorousPlate.Image = BtmpTxt
                            BtmpTxt = Nothing
                    End Select
            End Select
        End With
	End Sub
End Class
