' Option Compare Text makes the Select Case tests below case-insensitive, so a GravityType of
' "Top" still matches "top". Affiche_Gravity refreshes PictGravity from the GravityType and
' DisplacementType of TPF_flow. It first puts the shared blank image in place and releases the
' previous picture. For "horizontal" it writes a fixed sentence onto a snapshot of that blank
' image. For "top" or "bottom" it snapshots one of four template picture boxes and writes the
' reference and non-reference fluid names at the positions of two paired labels. It then shows the
' result stretched.
Option Compare Text

Friend Class frmTPF_Exper_Images_Gravity
    Public Sub Affiche_Gravity()
        With TPF_flow

            ' The previous image is kept so it can be released after PictGravity has been moved
            ' off it, so the control never holds a disposed image.
            Dim vl_old As System.Drawing.Image = PictGravity.Image
            PictGravity.Image = PictBlanc.Image
            ' PictBlanc.Image is shared and reused on every call, so it must never be disposed.
            ' Bitmaps built by earlier calls are disposed here, which makes this line their owner.
            If vl_old IsNot Nothing AndAlso vl_old IsNot PictBlanc.Image Then vl_old.Dispose()

            Select Case .GravityType
                Case "horizontal"
                    Dim vl_bitmap As System.Drawing.Bitmap
                    Dim vl_g As System.Drawing.Graphics

                    ' The bitmap matches PictGravity's size, and DrawToBitmap captures the blank
                    ' image just assigned, so the sentence is drawn over that blank background.
                    vl_bitmap = New System.Drawing.Bitmap(PictGravity.Width, PictGravity.Height)
                    PictGravity.DrawToBitmap(vl_bitmap, PictGravity.ClientRectangle)
                    vl_g = Graphics.FromImage(vl_bitmap)

                    Using vl_font As New Font("Arial", 12)
                        ' Text starts at 10,60 in bitmap pixels, not relative to any label. This
                        ' case leaves SizeMode as it was.
                        vl_g.DrawString("the two fluids have the same densities", vl_font, Brushes.Black, New Point(10, 60))
                    End Using
                    vl_g.Dispose()
                    PictGravity.Image = vl_bitmap
                    ' The reference is cleared because PictGravity now owns the bitmap, and the
                    ' next call disposes it at the top of this method.
                    vl_bitmap = Nothing

                Case "top"
                    Dim Xlbl1 As Integer
                    Dim Ylbl1 As Integer
                    Dim Xlbl2 As Integer
                    Dim Ylbl2 As Integer
                    Dim vl_bitmap As System.Drawing.Bitmap
                    Dim g As System.Drawing.Graphics

                    ' When DisplacementType matches neither "drainage" nor "imbibition",
                    ' PictGravity keeps the blank image.
                    Select Case .DisplacementType
                        Case "drainage"
                            ' The label Left and Top values are used directly as bitmap
                            ' coordinates, so moving these labels in the designer moves the drawn
                            ' fluid names.
                            Xlbl1 = lblRefFluid_Gravity_D_T.Left
                            Ylbl1 = lblRefFluid_Gravity_D_T.Top
                            Xlbl2 = lblNonRefFluid_Gravity_D_T.Left
                            Ylbl2 = lblNonRefFluid_Gravity_D_T.Top

                            ' The snapshot takes the template box's size, not PictGravity's size.
                            vl_bitmap = New System.Drawing.Bitmap(pictGravity_D_T.Width, pictGravity_D_T.Height)
                            pictGravity_D_T.DrawToBitmap(vl_bitmap, pictGravity_D_T.ClientRectangle)
                            g = Graphics.FromImage(vl_bitmap)

                            Using vl_font As New Font("Arial", 10)
                                g.DrawString(RefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl1, Ylbl1))
                                g.DrawString(NonRefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl2, Ylbl2))
                            End Using
                            g.Dispose()
                            ' StretchImage scales the template-sized bitmap to fill PictGravity
                            ' whatever the two boxes' dimensions are.
                            PictGravity.SizeMode = PictureBoxSizeMode.StretchImage

                            PictGravity.Image = vl_bitmap
                            vl_bitmap = Nothing

                        ' Imbibition differs from drainage only in which template box and label
                        ' pair are captured.
                        Case "imbibition"
                            Xlbl1 = lblRefFluid_Gravity_I_T.Left
                            Ylbl1 = lblRefFluid_Gravity_I_T.Top
                            Xlbl2 = lblNonRefFluid_Gravity_I_T.Left
                            Ylbl2 = lblNonRefFluid_Gravity_I_T.Top


                            vl_bitmap = New System.Drawing.Bitmap(pictGravity_I_T.Width, pictGravity_I_T.Height)
                            pictGravity_I_T.DrawToBitmap(vl_bitmap, pictGravity_I_T.ClientRectangle)
                            g = Graphics.FromImage(vl_bitmap)

                            Using vl_font As New Font("Arial", 10)
                                g.DrawString(RefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl1, Ylbl1))
                                g.DrawString(NonRefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl2, Ylbl2))
                            End Using
                            g.Dispose()
                            PictGravity.SizeMode = PictureBoxSizeMode.StretchImage

                            PictGravity.Image = vl_bitmap
                            vl_bitmap = Nothing
                    End Select

                ' "bottom" mirrors "top", using the _B templates and labels instead of the _T
                ' ones.
                Case "bottom"
                    Dim Xlbl1 As Integer
                    Dim Ylbl1 As Integer
                    Dim Xlbl2 As Integer
                    Dim Ylbl2 As Integer
                    Dim vl_bitmap As System.Drawing.Bitmap
                    Dim g As System.Drawing.Graphics

                    Select Case .DisplacementType
                        Case "drainage"

                            Xlbl1 = lblRefFluid_Gravity_D_B.Left
                            Ylbl1 = lblRefFluid_Gravity_D_B.Top
                            Xlbl2 = lblNonRefFluid_Gravity_D_B.Left
                            Ylbl2 = lblNonRefFluid_Gravity_D_B.Top

                            ' DrawToBitmap renders the hidden template control's current
                            ' appearance, so the template's own image determines the background
                            ' shown.
                            vl_bitmap = New System.Drawing.Bitmap(pictGravity_D_B.Width, pictGravity_D_B.Height)
                            pictGravity_D_B.DrawToBitmap(vl_bitmap, pictGravity_D_B.ClientRectangle)
                            g = Graphics.FromImage(vl_bitmap)

                            Using vl_font As New Font("Arial", 10)
                                g.DrawString(RefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl1, Ylbl1))
                                g.DrawString(NonRefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl2, Ylbl2))
                            End Using
                            g.Dispose()
                            PictGravity.SizeMode = PictureBoxSizeMode.StretchImage

                            PictGravity.Image = vl_bitmap
                            vl_bitmap = Nothing

                        Case "imbibition"

                            ' Label positions for bottom imbibition come from the _I_B label pair.
                            Xlbl1 = lblRefFluid_Gravity_I_B.Left
                            Ylbl1 = lblRefFluid_Gravity_I_B.Top
                            Xlbl2 = lblNonRefFluid_Gravity_I_B.Left
                            Ylbl2 = lblNonRefFluid_Gravity_I_B.Top

                            vl_bitmap = New System.Drawing.Bitmap(pictGravity_I_B.Width, pictGravity_I_B.Height)
                            pictGravity_I_B.DrawToBitmap(vl_bitmap, pictGravity_I_B.ClientRectangle)
                            g = Graphics.FromImage(vl_bitmap)

                            Using vl_font As New Font("Arial", 10)
                                g.DrawString(RefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl1, Ylbl1))
                                g.DrawString(NonRefFluid.Name, vl_font, Brushes.Black, New Point(Xlbl2, Ylbl2))
                            End Using
                            g.Dispose()
                            PictGravity.SizeMode = PictureBoxSizeMode.StretchImage

                            ' The assigned bitmap is released at the start of the next call to
                            ' this method.
                            PictGravity.Image = vl_bitmap
                            vl_bitmap = Nothing
                    End Select
            End Select

        End With

    End Sub

End Class
