Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' OKNO PRO OBSLUHU OPERACE POSLÁNÍ E-MAILU
''' </summary>
Friend Class frmSendMail
    '-----------------------------------------------------------------------------------------------------------------------
    ' OKNO PRO OBSLUHU OPERACE POSLÁNÍ E-MAILU
    '-----------------------------------------------------------------------------------------------------------------------
    ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
    ' SendTo        -   Řetězcový výraz s uvedením adresy (adres), na kterou(é) má být e-mailová zpráva zaslána
    ' CopyTo        -   Řetězcový výraz s uvedením adresy (adres), na kterou(é) má být kopie odeslaného e-mailu  zaslána
    ' BlankCopyTo   -   Řetězcový výraz s uvedením adresy (adres), na kterou(é) má být kopie odeslaného e-mailu zaslána (nebude uvedeno)
    ' Subject       -   Řetězcový výraz s předmětem e-mailové zprávy
    ' Body          -   Řetězcový výraz s textovým obsahem e-mailové zprávy (tělem zprávy)
    ' FilesToAttach -   Pole výrazů s uvedením cesty k souboru (přílohy), který(é) má být přiložen k odesílanému e-mailu

    Friend Sub New(ByVal SendTo As String, ByVal CopyTo As String, ByVal BlankCopyTo As String, ByVal Subject As String, ByVal Body As String, ByVal FilesToAttach() As String)

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' ---------------------------------------------------------------------------
        ' Uprava rozmeru okna

        Me.Size = New Size(Val(Registr.CtiSpolReg("frmWidth", "800", SmtpSettings.MAIL_SUBKEY)), Val(Registr.CtiSpolReg("frmHeight", "480", SmtpSettings.MAIL_SUBKEY)))

        ' ---------------------------------------------------------------------------
        ' prirazeni hodnot
        txtTo.Text = SendTo
        txtCc.Text = CopyTo
        txtBc.Text = BlankCopyTo
        txtSubject.Text = Subject
        txtBody.Text = Body

        ' ---------------------------------------------------------------------------
        ' prirazeni hodnot
        If FilesToAttach Is Nothing OrElse FilesToAttach.Length = 0 Then
        Else
            'naplneni seznamu priloh tak, jak je dodan
            For i = 0 To FilesToAttach.Length - 1
                ' Paths passed in by the caller are listed as given, without the existence check
                ' made on dropped files.
                lstAttach.Items.Add(FilesToAttach(i))
            Next
        End If

    End Sub

    Private Sub vyberEmaily(ByVal txt As System.Windows.Forms.TextBox)

        Dim MailOdesilac As New MailSender()

        MailOdesilac.GetEmailAddresses(txtTo.Text, txtCc.Text, txtBc.Text)

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' PRO PŘIDÁNÍ PŘÍLOHY K E-MAILU
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        Using ofdAtt As New OpenFileDialog

            ' Several files can be picked at once; each one becomes its own attachment entry.
            With ofdAtt
                .Multiselect = True

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If .FileNames.Length > 0 Then
                        For i = 0 To .FileNames.Length - 1
                            ' Nothing stops the same path from being listed more than once.
                            lstAttach.Items.Add(.FileNames(i).ToString)
                        Next
                    End If
                End If
            End With
        End Using

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' PRO ODSTRANĚNÍ PŘÍLOHY K E-MAILU
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        While lstAttach.SelectedItems.Count > 0
            ' Removing an item changes SelectedItems, so the loop always takes the first selected
            ' entry until none is left, rather than walking the collection.
            lstAttach.Items.Remove(lstAttach.SelectedItems(0))
        End While

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' PRO OZNÁMENÍ VZNIKU CHYBY PŘI POSÍLÁNÍ E-MAIL ZPRÁVY
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        If (txtTo.TextLength = 0 And txtCc.TextLength = 0 And txtBc.TextLength = 0) Then
            ' One address in any of To, Cc or Bcc is enough; only the case where all three are
            ' empty is refused.
            MsgBox("Není zadán žádný adresát zprávy!", MsgBoxStyle.Exclamation, "Pozor")
            txtTo.Focus()
            Exit Sub
        End If
        If txtSubject.TextLength = 0 Then
            ' A missing subject only warns; DefaultButton2 makes Cancel the default, so pressing
            ' Enter here does not send.
            If MsgBox("Není zadán předmět zprávy - opravdu pokračovat v odesílání", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        '=============================================================
        'Pokud jde vse dobre, odeslemail!
        Dim MailOdeslani As New MailSender()
        ' This stays Nothing when the list is empty, so the send call gets Nothing rather than an
        ' empty array.
        Dim MailAttachInfo() As String = Nothing 'pole, kam se budou ukladat soubory, ktere se prilozi
        Dim ChybovaHlaska As String = ""

        'naplni se predavane pole relativnimi cestami k prilozenym souborum
        If lstAttach.Items.Count > 0 Then
            ' The upper bound is Count - 1, so 3 attachments give indices 0 to 2.
            ReDim MailAttachInfo(lstAttach.Items.Count - 1)
            For i = 0 To lstAttach.Items.Count - 1
                MailAttachInfo(i) = lstAttach.Items(i).ToString()
            Next
        End If

        ' The wait cursor is reset separately on the failure path and on the success path, so the
        ' error box below never shows under a busy cursor.
        Me.Cursor = Cursors.WaitCursor

        'radek, ktery odesle mail dane strukture a prilozi a popripade vrati chybovou hlasku
        If MailOdeslani.SendMailWithAttachments(txtTo.Text, txtCc.Text, txtBc.Text, txtSubject.Text, txtBody.Text, MailAttachInfo, ChybovaHlaska) = False Then
            Me.Cursor = Cursors.Default

            ' Nastane-li při odesílání e-mailu chyba, je vyvolána a zobrazena hlášenka s hláškou                
            MsgBox("Při odesílání e-mailu došlo k chybě: " & ChybovaHlaska, MsgBoxStyle.Exclamation, "Pozor")

            ' A failed send leaves DialogResult at None, so the modal window stays open and the
            ' message and attachments can be corrected and sent again.
            Me.DialogResult = System.Windows.Forms.DialogResult.None

            Exit Sub
        End If

        Me.Cursor = Cursors.Default
        'odeslani probehlo v poradku, vratime potvrzeni OK a okno muze zmizet
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub

    Private Sub frmSendMail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The outer Size is the same property the constructor sets from these keys, so a 900 x 600
        ' window reopens at 900 x 600. The constructor reads the values back with Val, which
        ' yields 0 for text that does not start with a number.
        Registr.PisSpolReg("frmWidth", Me.Size.Width.ToString(), Microsoft.Win32.RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
        Registr.PisSpolReg("frmHeight", Me.Size.Height.ToString(), Microsoft.Win32.RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
    End Sub

    ''' <summary>
    ''' KeyPreview is on in the designer, so Escape reaches the form even while a text box or the
    ''' list has focus.
    ''' </summary>
    Private Sub frmSendMail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ---------------------------------------------------------------------------------------
        ' v případě stisknutí ESCAPE se okno uzavře
        If e.KeyChar = ChrW(27) Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnNastaveni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNastaveni.Click
        ' PRO VOLÁNÍ NASTAVENÍ MAILOVÉHO PROFILU
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        Dim MailNastaveni As New MailSender()

        MailNastaveni.ConfigureMail()

    End Sub

    ''' <summary>
    ''' txtBody also raises this handler, so files dropped on the body become attachments and their
    ''' text is not inserted.
    ''' </summary>
    Private Sub lstAttach_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstAttach.DragDrop, txtBody.DragDrop

        ' PRO PŘIDÁNÍ PŘÍLOH K E-MAILU PŘETAŽENÍM SOUBORŮ
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)

        ' DragEnter accepts every kind of data, so a drop without file paths reaches this point
        ' with no FileDrop data.
        If Not Files Is Nothing Then

            If Files.Length = 0 Then
            Else
                For i = 0 To Files.Length - 1
                    ' A FileDrop list can hold folder paths as well as files; File.Exists is false
                    ' for a folder or a missing path, so only existing files are added.
                    If System.IO.File.Exists(Files(i)) Then
                        lstAttach.Items.Add(Files(i))
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Copy effect is set whatever is dragged; the DragDrop handler does the filtering.
    ''' </summary>
    Private Sub lstAttach_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstAttach.DragEnter, txtBody.DragEnter

        ' PRO PŘIPRAVENÍ PŘETAŽENÍ SOUBORU(Ů)
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lstAttach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstAttach.KeyDown

        ' v případě zmáčknutí DELETE se odstraní dané přílky
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        If e.KeyCode = Keys.Delete Then
            While lstAttach.SelectedItems.Count > 0
                ' Same removal loop as the remove button, so Delete and the button behave alike.
                lstAttach.Items.Remove(lstAttach.SelectedItems(0))
            End While
        End If
    End Sub

    ' --------------------------------------------------------------------------
    ' kód pro volání výběru e-mailu
    ' --------------------------------------------------------------------------

    Private Sub btnKomu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKomu.Click
        ' VOLÁ VÝBĚR E-MAILŮ DO TXTTO
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        vyberEmaily(txtTo)
    End Sub

    Private Sub btnKopie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopie.Click
        ' VOLÁ VÝBĚR E-MAILŮ DO TXTCC
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        vyberEmaily(txtCc)
    End Sub

    Private Sub btnSkryta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkryta.Click
        ' VOLÁ VÝBĚR E-MAILŮ DO TXTBC
        ' -----------------------------------------------------------------------------------------------------------------------
        ' VSTUPNÍ PARAMETRY:-----------------------------------------------------------------------------------------------------
        ' Sender    -   Objekt, který volal funkci

        vyberEmaily(txtBc)
    End Sub

    ''' <summary>
    ''' Double-clicking an address field does the same as its button.
    ''' </summary>
    Private Sub txtTo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo.DoubleClick
        ' -----------------------------------------------------------------------------------------------------------------------
        btnKomu_Click(sender, e)
    End Sub

    Private Sub txtCc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc.DoubleClick
        ' -----------------------------------------------------------------------------------------------------------------------
        btnKopie_Click(sender, e)
    End Sub

    Private Sub txtBc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBc.DoubleClick
        ' -----------------------------------------------------------------------------------------------------------------------
        btnSkryta_Click(sender, e)
    End Sub


    ' --------------------------------------------------------------------------

End Class
