''' <summary>
''' Shows one Result in a modal dialog: a success or error label, the message and, when a document
''' state is attached, its ids, state texts and link. The status picture starts as "Unknown",
''' switches to the error image when RetCode is positive, and is then replaced by a state-specific
''' image for known STAV_ID values. Clicking the link opens it in the default browser, but only for
''' absolute http or https addresses.
''' </summary>
Public Class frmResult


    Public Sub New(ByVal result As Result)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.StartPosition = FormStartPosition.CenterParent
        Me.picStav.Image = Me.imlObrazky.Images("Unknown")

        With result
            ' Only a positive RetCode counts as an error, so 0 and negative codes are both shown
            ' as success.
            Me.txtRetCode.Text = IIf(.RetCode > 0, "Chyba", "Úspěch").ToString
            ' Index 4 is also the image for STAV_ID 6. A known state further down overrides this
            ' error image, so the state picture wins over the error picture.
            If .RetCode > 0 Then picStav.Image = imlObrazky.Images.Item(4)
            Me.txtMessage.Text = .Message

            ' Cleared first so that a result without a document state shows no stale designer text
            ' in the link label.
            Me.llbLink.Text = ""

            If .PruvodniDokladStav IsNot Nothing Then
                Me.txtEID.Text = .PruvodniDokladStav.DOKLAD_EID
                Me.txtID.Text = .PruvodniDokladStav.DOKLAD_ID.ToString
                Me.txtStavId.Text = .PruvodniDokladStav.STAV_ID.ToString
                Me.txtStav.Text = .PruvodniDokladStav.STAV_POPIS
                Me.txtStavDetail.Text = .PruvodniDokladStav.STAV_DETAIL

                Me.llbLink.AutoSize = False
                Me.llbLink.Text = .PruvodniDokladStav.LINK

                ' Maps state ids to image slots, skipping 3: 1→0, 2→1, then 4 through 8 map to
                ' slots 2 through 6, so STAV_ID 5 shows image 3. Any other id keeps the image
                ' already chosen, either the error image or "Unknown".
                Select Case .PruvodniDokladStav.STAV_ID
                    Case 1
                        Me.picStav.Image = Me.imlObrazky.Images.Item(0)
                    Case 2
                        Me.picStav.Image = Me.imlObrazky.Images.Item(1)
                    Case 4
                        Me.picStav.Image = Me.imlObrazky.Images.Item(2)
                    Case 5
                        Me.picStav.Image = Me.imlObrazky.Images.Item(3)
                    Case 6
                        Me.picStav.Image = Me.imlObrazky.Images.Item(4)
                    Case 7
                        Me.picStav.Image = Me.imlObrazky.Images.Item(5)
                    Case 8
                        Me.picStav.Image = Me.imlObrazky.Images.Item(6)
                    Case Else
                End Select


            End If


        End With

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Closes the modal dialog by setting DialogResult, so the caller receives Cancel even
        ' though OK was pressed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub llbLink_LinkClicked(ByVal sender As System.Object,
                                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles llbLink.LinkClicked
        llbLink.LinkVisited = True
        ' Open the link in the default browser, web addresses only.
        Dim linkUri As Uri = Nothing
        ' TryCreate avoids an exception for empty or relative link text, and the scheme check
        ' ignores file and other schemes. For example, an empty LINK makes the click do nothing.
        If Uri.TryCreate(llbLink.Text, UriKind.Absolute, linkUri) AndAlso
           (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
            System.Diagnostics.Process.Start(linkUri.AbsoluteUri)
        End If
    End Sub
End Class
