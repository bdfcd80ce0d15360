' Edits the settings for a web-service link (URL, login, password, agenda, unit) and lets the user
' pick where they are kept: in the store reached through CtiReg/PisReg, or in the SQL Server table
' age_konfig over OLE DB. The stored ConfigLocation value picks the mode. In database mode only
' the connection details go through CtiReg/PisReg, and the service values sit in the table under
' agent 5. InitForm loads and UlozNastaveni saves; each opens the shared AdoCon, makes sure the
' table exists and closes the connection in Finally. Passwords pass through Sif before they are
' stored.
Imports System.Web.Services

Partial Class frmKonfig
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared by every database method. OtevritSpojeniDB resets its connection string on each open,
    ''' so callers must close it before the next open.
    ''' </summary>
    Private AdoCon As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' One instance both encrypts and decrypts, so saved passwords are read back with the same
    ''' constructor argument.
    ''' </summary>
    Private Sif As New Sifrator("PoZe_")

    ''' <summary>
    ''' Needs an open connection. The WHERE 1=2 probe returns no rows, and any failure, not only a
    ''' missing table, leads to the CREATE statements. The unique index on (agent, jmeno) allows one
    ''' value per name per agent.
    ''' </summary>
    Private Sub VerifyTable()
        Dim AdoCmd As New System.Data.OleDb.OleDbCommand("SELECT * FROM age_konfig WHERE 1=2", AdoCon)

        Try
            AdoCmd.ExecuteReader().Close()
        Catch ex As Exception
            AdoCmd.CommandText = "CREATE TABLE age_konfig (jmeno varchar (50) NOT NULL ,hodnota varchar (100) NOT NULL ," & vbTab & "agent smallint NOT NULL)"
            AdoCmd.ExecuteNonQuery()
            AdoCmd.CommandText = "CREATE UNIQUE CLUSTERED INDEX IX_age_konfig ON age_konfig(agent, jmeno)"
            AdoCmd.ExecuteNonQuery()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes and then inserts, so saving an existing name replaces it without breaking the unique
    ''' index. OLE DB binds ? markers by position, not by name, so the parameters are cleared and
    ''' added again in the INSERT's column order.
    ''' </summary>
    Private Sub UlozDbParamAgenta(ByVal jmeno As String, ByVal hodnota As String, ByVal agent As Int16)
        Dim AdoCmd As New System.Data.OleDb.OleDbCommand("DELETE age_konfig WHERE agent=? AND jmeno = ?", AdoCon)
        AdoCmd.Parameters.AddWithValue("@agent", agent)
        AdoCmd.Parameters.AddWithValue("@jmeno", jmeno)
        AdoCmd.ExecuteNonQuery()
        AdoCmd.CommandText = "INSERT INTO age_konfig (jmeno, hodnota,agent) VALUES (?,?,?)"
        AdoCmd.Parameters.Clear()
        AdoCmd.Parameters.AddWithValue("@jmeno", jmeno)
        AdoCmd.Parameters.AddWithValue("@hodnota", hodnota)
        AdoCmd.Parameters.AddWithValue("@agent", agent)
        AdoCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' When no row matches, ExecuteScalar returns Nothing, and the text box that receives it is
    ''' left empty.
    ''' </summary>
    Private Function CtiDbParamAgenta(ByVal jmeno As String, ByVal agent As Int16) As String
        Dim AdoCmd As New System.Data.OleDb.OleDbCommand("SELECT hodnota FROM age_konfig WHERE agent=? AND jmeno = ?", AdoCon)
        AdoCmd.Parameters.AddWithValue("@agent", agent)
        AdoCmd.Parameters.AddWithValue("@jmeno", jmeno)
        Return CStr(AdoCmd.ExecuteScalar)
    End Function

    ''' <summary>
    ''' Builds the connection string from the text boxes, so they must be filled first. On failure
    ''' it shows the error and returns False, and callers then skip all database work.
    ''' </summary>
    Private Function OtevritSpojeniDB() As Boolean
        Dim ret As Boolean = True

        AdoCon.ConnectionString = "Provider=SQLOLEDB;Data Source=" & txtDbServer.Text & ";Initial Catalog=" & txtDbDatabase.Text & ";User Id=" & txtDbLogin.Text & ";Password=" & txtDbPwd.Text & ";"
        Try
            AdoCon.Open()
        Catch ex As Exception
            MsgBox("Chyba otevírání připojení k databázi:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Chyba otevření spojení")
            ret = False
        End Try

        Return ret
    End Function

    Private Sub InitForm()
        ' UlozNastaveni writes "0" when the registry option is checked and "1" otherwise. The
        ' default "0" applies when nothing has been stored yet.
        If Val(CtiReg("ConfigLocation", "0")) = Konfigurace.EZpusobUlozeni.DoRegistru Then
            rbtKonfigRegistr.Checked = True

            txtWsUrl.Text = CtiReg("WsUrl", "")
            txtWsLogin.Text = CtiReg("WsLogin", "")
            txtWsPwd.Text = Sif.DecryptData(CtiReg("WsPwd", ""))
            txtWsAgenda.Text = CtiReg("WsAgenda", "")
            txtWsUtvar.Text = CtiReg("WsUtvar", "")
        Else
            rbtKonfigDatabaze.Checked = True

            txtDbServer.Text = CtiReg("DbServer", ".")
            txtDbDatabase.Text = CtiReg("DbDatabase", "Fenix")
            txtDbLogin.Text = CtiReg("DbLogin", "fenix")
            txtDbPwd.Text = Sif.DecryptData(CtiReg("DbPwd", ""))

            ' If the connection fails, the service fields stay empty.
            If OtevritSpojeniDB() Then
                Try
                    VerifyTable()
                    txtWsUrl.Text = CtiDbParamAgenta("WsUrl", 5)
                    txtWsLogin.Text = CtiDbParamAgenta("WsLogin", 5)
                    txtWsPwd.Text = Sif.DecryptData(CtiDbParamAgenta("WsPwd", 5))
                    txtWsAgenda.Text = CtiDbParamAgenta("WsAgenda", 5)
                    txtWsUtvar.Text = CtiDbParamAgenta("WsUtvar", 5)
                Finally
                    AdoCon.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub UlozNastaveni()
        ' Written first in both modes, so the next load takes the matching branch.
        PisReg("ConfigLocation", CStr(IIf(rbtKonfigRegistr.Checked, "0", "1")))             'každou úpravu si uložím

        If rbtKonfigRegistr.Checked Then
            PisReg("WsUrl", txtWsUrl.Text)
            PisReg("WsLogin", txtWsLogin.Text)
            PisReg("WsPwd", Sif.EncryptData(txtWsPwd.Text))
            PisReg("WsAgenda", txtWsAgenda.Text)
            PisReg("WsUtvar", txtWsUtvar.Text)
        Else
            PisReg("DbServer", txtDbServer.Text)
            PisReg("DbDatabase", txtDbDatabase.Text)
            PisReg("DbLogin", txtDbLogin.Text)
            PisReg("DbPwd", Sif.EncryptData(txtDbPwd.Text))

            ' The connection details above are saved even when the connection fails, but in that
            ' case the service values are not saved at all.
            If OtevritSpojeniDB() Then
                Try
                    VerifyTable()
                    UlozDbParamAgenta("WsUrl", txtWsUrl.Text, 5)
                    UlozDbParamAgenta("WsLogin", txtWsLogin.Text, 5)
                    UlozDbParamAgenta("WsPwd", Sif.EncryptData(txtWsPwd.Text), 5)
                    UlozDbParamAgenta("WsAgenda", txtWsAgenda.Text, 5)
                    UlozDbParamAgenta("WsUtvar", txtWsUtvar.Text, 5)
                Finally
                    AdoCon.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub frmKonfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so one switch fires it twice. It runs when InitForm sets
    ''' Checked, and it reloads the stored database values, which discards unsaved edits in those
    ''' boxes.
    ''' </summary>
    Private Sub rbtKonfigRegistr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtKonfigDatabaze.CheckedChanged, rbtKonfigRegistr.CheckedChanged
        grbDatabase.Enabled = rbtKonfigDatabaze.Checked

        If rbtKonfigDatabaze.Checked Then
            txtDbServer.Text = CtiReg("DbServer", ".")
            txtDbDatabase.Text = CtiReg("DbDatabase", "Fenix")
            txtDbLogin.Text = CtiReg("DbLogin", "fenix")
            txtDbPwd.Text = Sif.DecryptData(CtiReg("DbPwd", ""))
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saves before the dialog closes, so the caller sees the new values.
        UlozNastaveni()           'na kliknutí OK nejdříve uložím nastavení

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click
        ' Closes without saving, so values saved earlier with Apply or the defaults button are
        ' kept.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnPouzit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPouzit.Click
        UlozNastaveni()
    End Sub

    Private Sub btnSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefault.Click
        If MsgBox("Opravdu chcete nastavit výchozí testovací hodnoty pro vazbu?" & vbCrLf & "(Přepíše původní hodnoty, pokud byly zadány)", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Pozor") = MsgBoxResult.Yes Then
            ' The test values replace whatever was typed and are saved at once through
            ' UlozNastaveni.
            txtWsUrl.Text = "http://ws.vendor.example/ezopconnector/ezopconnector.asmx"
            txtWsLogin.Text = "financni1"
            txtWsPwd.Text = "PASSWORD_PLACEHOLDER"
            txtWsAgenda.Text = "Fenix1"
            txtWsUtvar.Text = "FIN"

            UlozNastaveni()
        End If
    End Sub

    Private Sub btnTestWs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestWs.Click
        Dim app As New Ezop
        Dim sess As Session = Nothing
        Dim res As Result = app.LogonAuto(sess)

        ' A Result ID of 0 counts as a working connection; any other ID is shown with its Popis
        ' text.
        If res.ID = 0 Then
            MsgBox("Spojení je oK", MsgBoxStyle.Information, "OK")
        Else
            MsgBox("Nastala chyba: " & CStr(CInt(res.ID)) & ", " & res.Popis, MsgBoxStyle.Exclamation, "Chyba spojení")
        End If

        'nejvvď odregistruji sebe
        app.Logout(sess)
    End Sub
End Class
