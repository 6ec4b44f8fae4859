''' <summary>
''' Dialog that shows the license terms in a text box when it loads, placed near the top-left corner
''' of the screen chosen in the saved multiscreen setting. Accepting closes only this dialog, so the
''' caller goes on, while exiting ends the whole application at once.
''' </summary>
Friend Class frmGEN_Disclaimer

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        Me.Close()
        ' Processes pending window messages so the close takes effect on screen before control
        ' returns to whatever showed this dialog.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses End rather than closing the form, so declining the terms stops the whole program
    ''' immediately instead of returning to the caller.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        End
    End Sub

    Private Sub frmGEN_Disclaimer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim Screens() As Screen = Screen.AllScreens
        ' Reads the saved screen index from the per-user application settings under the
        ' application title, section "Settings_v8", key "Multiscreen". If nothing is stored, it
        ' falls back to 0, the first screen in the list.
        Dim screenIndex As Integer = GetSetting(My.Application.Info.Title, "Settings_v8", "Multiscreen", 0)
        ' With a single screen the saved index is ignored and the form goes to a fixed offset from
        ' the desktop origin.
        If Screens.Length >= 2 Then
            ' An index past the end, such as 2 with two screens, skips placement and leaves the
            ' form at its designer position.
            If screenIndex < Screens.Length Then
                ' Offsets are relative to the chosen screen's bounds, so a screen whose left edge
                ' is at 1920 gives Left 1923 and Top 22 below that screen's top.
                Me.Left = Screens(screenIndex).Bounds.Left + 3
                Me.Top = Screens(screenIndex).Bounds.Top + 22
            End If
        Else
            Me.Left = 3
            Me.Top = 22
        End If

        ' The text is built by concatenation, with a heading line per numbered section and a blank
        ' line (two line breaks) between sections.
        Dim tex As String
        'GRANT
        tex = "1.   GRANT" + vbCrLf
        tex = tex + "TALRIVIK grants you the right to use the Software QUARIDOR, plus any prior version, for the modules specified on your hard copy license that serves as your Proof of License.  The Software QUARIDOR may be copied on an unlimited number of computers owned by the company that purchased the license, and located at the same street address." + vbCrLf
        tex = tex + "An evaluation version can be used during a limited period of time with the written authorization of Talrivik.  Talrivik will provide a temporary evaluation password.  During the evaluation period, QUARIDOR should be used for evaluation only and is not for commercial use."

        'COPYRIGHT
        tex = tex + vbCrLf + vbCrLf + "2.   COPYRIGHT" + vbCrLf
        tex = tex + "The Software is protected by copyright laws and international treaties.  Your use of the Software and associated documentation is subject to the applicable copyright laws and the express rights and restrictions of this License Agreement."

        'RESTRICTION
        tex = tex + vbCrLf + vbCrLf + "3.   RESTRICTIONS" + vbCrLf
        tex = tex + "You may not rent, lease, or otherwise transfer the Software except as expressly authorized in this License Agreement.  You may not make the Software available over the internet or similar networking technology.  You may not remove any copyright, trademark, or other proprietary notices from the Software or the media."

        'WARRANTY
        tex = tex + vbCrLf + vbCrLf + "4. LIMITED WARRANTY" + vbCrLf
        tex = tex + "TALRIVIK warrants that the Software will perform substantially as described in the documentation accompanying the Software, for a period of one year from delivery."

        'DISCLAIMER OF WARRANTIES
        tex = tex + vbCrLf + vbCrLf + "5. DISCLAIMER OF WARRANTIES" + vbCrLf
        tex = tex + "The above warranties are your exclusive warranties and no other warranty, express or implied, will apply. TALRIVIK specifically excludes the implied warranties of merchantability and fitness for a particular purpose. TALRIVIK does not warrant that the operation of the software will be uninterrupted or error free."

        'ALLOCATION OF LIABILITY
        tex = tex + vbCrLf + vbCrLf + "6. ALLOCATION OF LIABILITY" + vbCrLf
        tex = tex + "To the extent not prohibited by applicable law, in no event will TALRIVIK or its licensors be liable for any lost revenue, profit or data, or for special, indirect, consequential, incidental or punitive damages, however caused regardless of the theory of liability, arising out of or related to the use of or inability to use product, even if Talrivik has been advised of the possibility of such damages. In no event will TALRIVIK's liability to you, whether in contract, tort (including negligence), or otherwise, exceed the amount paid by you for Product under this Agreement. Some states do not allow the exclusion of incidental or consequential damages, so some of the terms above may not be applicable to you."
        ' Assigned once per load, replacing any text the text box held before.
        txtBox.Text = tex

    End Sub
End Class
