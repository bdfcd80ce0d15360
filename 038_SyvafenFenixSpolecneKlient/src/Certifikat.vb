Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' A certificate as a row of the picker (frmVyberCert: name, issuer, validity, the certificate itself)
''' and the store of certificates in table usp_certifikat.
''' </summary>
Public Class Certifikat

    Public Sub New(ByVal jmeno As String, ByVal vydavatel As String, ByVal platnostOd As Date, ByVal platnostDo As Date, ByVal cert As X509Certificate2)
        Me.Jmeno = jmeno
        Me.Vydavatel = vydavatel
        Me.PlatnostOd = platnostOd
        Me.PlatnostDo = platnostDo
        Me.Cert = cert
    End Sub

    Public ReadOnly Property Jmeno As String
    Public ReadOnly Property Vydavatel As String
    Public ReadOnly Property PlatnostOd As Date
    Public ReadOnly Property PlatnostDo As Date
    Public ReadOnly Property Cert As X509Certificate2

    ''' <summary>
    ''' Stores the certificate (PKCS#12 protected by heslo) under klic; idCertifikat gets the new id.
    ''' A refId other than 0 links the certificate to that responsible person (usp_zo_certifikat, stav "D").
    ''' </summary>
    Public Shared Function UlozitCertifikatDoDb(ByVal klic As String, ByVal cert As X509Certificate2, ByRef idCertifikat As Integer, ByVal popis As String, ByVal heslo As String, ByVal vyzadovatHeslo As Boolean, ByVal refId As Integer) As Boolean
        Dim data As Byte() = cert.Export(X509ContentType.Pfx, heslo)
        Try
            Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                con.Open()
                Using tr As OleDbTransaction = con.BeginTransaction()
                    Dim id As Integer = CInt(SpojeniDb.GetNextID("usp_certifikat", "id_certifikat", con, tr))
                    Using cmd As New OleDbCommand("INSERT INTO usp_certifikat (id_certifikat, klic, certifikat, popis, heslo, vyzadovat_heslo) VALUES (?,?,?,?,?,?)", con, tr)
                        cmd.Parameters.Add("id_certifikat", OleDbType.Integer).Value = id
                        cmd.Parameters.Add("klic", OleDbType.VarChar).Value = klic
                        cmd.Parameters.Add("certifikat", OleDbType.LongVarBinary).Value = data
                        cmd.Parameters.Add("popis", OleDbType.VarChar).Value = popis
                        cmd.Parameters.Add("heslo", OleDbType.VarChar).Value = heslo
                        cmd.Parameters.Add("vyzadovat_heslo", OleDbType.SmallInt).Value = If(vyzadovatHeslo, 1, 0)
                        cmd.ExecuteNonQuery()
                    End Using
                    If refId <> 0 Then
                        Using cmd As New OleDbCommand("DELETE FROM usp_zo_certifikat WHERE id_zodpovedna_osoba=?", con, tr)
                            cmd.Parameters.Add("id_zodpovedna_osoba", OleDbType.Integer).Value = refId
                            cmd.ExecuteNonQuery()
                        End Using
                        Using cmd As New OleDbCommand("INSERT INTO usp_zo_certifikat (id_zodpovedna_osoba, stav, id_certifikat) VALUES (?,?,?)", con, tr)
                            cmd.Parameters.Add("id_zodpovedna_osoba", OleDbType.Integer).Value = refId
                            cmd.Parameters.Add("stav", OleDbType.Char).Value = "D"
                            cmd.Parameters.Add("id_certifikat", OleDbType.Integer).Value = id
                            cmd.ExecuteNonQuery()
                        End Using
                    End If
                    tr.Commit()
                    idCertifikat = id
                End Using
            End Using
            Return True
        Catch ex As Exception
            MsgBox("Certifikát se nepodařilo uložit do databáze:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Pozor")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the certificate stored under klic and idCertifikat; Nothing when there is none. Where the
    ''' row requires the password, the user must type it first.
    ''' </summary>
    Public Shared Function GetCertFromDb(ByVal klic As String, ByVal idCertifikat As Integer) As X509Certificate2
        Using con As New OleDbConnection(ConnectionKeeper.ConnString)
            con.Open()
            Using cmd As New OleDbCommand("SELECT certifikat, heslo, vyzadovat_heslo FROM usp_certifikat WHERE klic=? AND id_certifikat=?", con)
                cmd.Parameters.Add("klic", OleDbType.VarChar).Value = klic
                cmd.Parameters.Add("id_certifikat", OleDbType.Integer).Value = idCertifikat
                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    If Not reader.Read() Then Return Nothing
                    Dim heslo As String = DbVal.ToStr(reader.Item(1))
                    If CInt(reader.Item(2)) <> 0 AndAlso InputBox("Zadejte heslo k certifikátu:", "Certifikát") <> heslo Then Return Nothing
                    Return New X509Certificate2(DirectCast(reader.Item(0), Byte()), heslo, X509KeyStorageFlags.Exportable)
                End Using
            End Using
        End Using
    End Function

End Class
