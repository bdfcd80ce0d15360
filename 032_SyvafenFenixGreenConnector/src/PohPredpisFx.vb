' Keeps the table poh_ocplat_heg, which maps local ocplat numbers to remote subject numbers, and
' runs the matching reads and deletes on the remote side through ServiceGate requests made on a
' HegConnection. An instance holds an Ocplat object in OcPlatFx and a cached mapping.
' DoplnIdOcplatHeg must run before NastavitCisloSubjektuPredpis, because the lookup decides
' whether the write is an update or an insert. The shared helpers work on their own. Each opens
' its own OleDbConnection from ConnectionKeeper.ConnString, or its own LogOnScope, except
' VymazParovaniPredpisPlatbaGreenVExistujiciInstanci. Of the stored properties, only OcPlatIdHeg
' and OcPlatFx feed the class's own methods; the others are only held for callers.
Imports Syvafen.Fenix.Pohl
Imports Syvafen.Fenix.Pohl.Business

''' <summary>
''' ComClass exposes the class to COM under the three GUID constants below, so COM clients
''' registered against those values depend on them staying unchanged.
''' </summary>
<ComClass(PohPredpisFx.ClassId, PohPredpisFx.InterfaceId, PohPredpisFx.EventsId)> _
Public Class PohPredpisFx

#Region "Konstatny"

    Public Const ClassId As String = "8D84D3D3-97AB-4C01-8155-4F4357E759FD"
    Public Const InterfaceId As String = "274B6884-150E-462C-9282-C165AEEB77D7"
    Public Const EventsId As String = "953672DD-C172-4081-85F0-2C3EB8E4D776"
#End Region

#Region "Konstanty"
    ''' <summary>
    ''' These three numbers are passed as the first argument of ServiceGate DataRecord in the delete
    ''' and update requests further down; they are used as given and not derived here.
    ''' </summary>
    Friend Const CLS_PRESYNCHRO As Integer = 3800102
    Friend Const CLS_PRE_PREDPIS As Integer = 3800094
    Friend Const CLS_PRE_PAROVANI_PLATBY As Integer = 3800095

#End Region

#Region "Properties"

    Private _OcPlatIdHeg As Integer = 0
    Private _AdresaFakturacniHeg As Integer = 0
    Private _AdresaDorucovaciHeg As Integer = 0
    Private _DluznikIdHeg As Integer = 0
    Private _DluznikId As Integer = 0
    Private _KnihaId As Integer = 0
    Private _KnihaIdHeg As Integer = 0
    Private _KnihaRokIdHeg As Integer = 0
    Private _TypPredpisuIdHeg As Integer = 0
    Private _VariabilniSymbol As Decimal = 0
    Private _SpecifickySymbol As Decimal = 0
    Private _ZkratkaTypuPohledavky As Integer = 0
    ''' <summary>
    ''' Defaults to True, so if DoplnIdOcplatHeg was never called, _OcPlatIdHeg is 0 and
    ''' NastavitCisloSubjektuPredpis takes the insert branch.
    ''' </summary>
    Private _OcPlatIdHegNacteno As Boolean = True

    ''' <summary>
    ''' Supplies OcplatId to NastavitCisloSubjektuPredpis and PohledavkaId to VymazatPredpisChanged;
    ''' both methods depend on it being set first.
    ''' </summary>
    Private _OcPlatFx As Syvafen.Fenix.Pohl.Business.Ocplat = Nothing


    Public Property OcPlatIdHeg() As Integer
        Get
            Return _OcPlatIdHeg
        End Get
        Set(ByVal value As Integer)
            _OcPlatIdHeg = value
        End Set
    End Property

    Public Property AdresaFakturacniHeg() As Integer
        Get
            Return _AdresaFakturacniHeg
        End Get
        Set(ByVal value As Integer)
            _AdresaFakturacniHeg = value
        End Set
    End Property

    Public Property AdresaDorucovaciHeg() As Integer
        Get
            Return _AdresaDorucovaciHeg
        End Get
        Set(ByVal value As Integer)
            _AdresaDorucovaciHeg = value
        End Set
    End Property

    Public Property DluznikIdHeg() As Integer
        Get
            Return _DluznikIdHeg
        End Get
        Set(ByVal value As Integer)
            _DluznikIdHeg = value
        End Set
    End Property

    Public Property DluznikId() As Integer
        Get
            Return _DluznikId
        End Get
        Set(ByVal value As Integer)
            _DluznikId = value
        End Set
    End Property


    Public Property KnihaIdHeg() As Integer
        Get
            Return _KnihaIdHeg
        End Get
        Set(ByVal value As Integer)
            _KnihaIdHeg = value
        End Set
    End Property
    Public Property KnihaId() As Integer
        Get
            Return _KnihaId
        End Get
        Set(ByVal value As Integer)
            _KnihaId = value
        End Set
    End Property

    Public Property KnihaRokIdHeg() As Integer
        Get
            Return _KnihaRokIdHeg
        End Get
        Set(ByVal value As Integer)
            _KnihaRokIdHeg = value
        End Set
    End Property

    Public Property VariabilniSymbol() As Decimal
        Get
            Return _VariabilniSymbol
        End Get
        Set(ByVal value As Decimal)
            _VariabilniSymbol = value
        End Set
    End Property

    Public Property SpecifickySymbol() As Decimal
        Get
            Return _SpecifickySymbol
        End Get
        Set(ByVal value As Decimal)
            _SpecifickySymbol = value
        End Set
    End Property

    Public Property ZkratkaTypuPohledavky() As Integer
        Get
            Return _ZkratkaTypuPohledavky
        End Get
        Set(ByVal value As Integer)
            _ZkratkaTypuPohledavky = value
        End Set
    End Property

    Friend Property OcPlatFx() As Syvafen.Fenix.Pohl.Business.Ocplat
        Get
            Return _OcPlatFx
        End Get
        Set(ByVal value As Syvafen.Fenix.Pohl.Business.Ocplat)
            _OcPlatFx = value
        End Set
    End Property

    Public Property TypPredpisuIdHeg() As Integer
        Get
            Return _TypPredpisuIdHeg
        End Get
        Set(ByVal value As Integer)
            _TypPredpisuIdHeg = value
        End Set
    End Property

#End Region

#Region "Metody"


    ''' <summary>
    ''' Returns the remote number stored for OcPlatId and caches it in _OcPlatIdHeg. The outcome of
    ''' the lookup goes into _OcPlatIdHegNacteno. If no row matches, ExecuteScalar gives Nothing,
    ''' which CInt turns into 0 without an exception, so the result is 0 and the flag stays True.
    ''' </summary>
    Friend Function DoplnIdOcplatHeg(ByVal OcPlatId As Integer) As Integer

        Dim id As Integer = 0
        Dim nacteno As Boolean = True
        Dim sqlGetCislo As String = " SELECT ocplatheg FROM poh_ocplat_heg WHERE ocplat = ?"
        Try
            Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()
                Using com As New System.Data.OleDb.OleDbCommand(sqlGetCislo, conn)
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = OcPlatId
                    id = CInt(com.ExecuteScalar())
                End Using
                conn.Close()
            End Using
        Catch ex As InvalidCastException
            id = 0
        Catch ex As Exception
            id = 0
            nacteno = False
        End Try
        ' The looked-up value is cached even when it is 0. A failed lookup is remembered, so the
        ' next NastavitCisloSubjektuPredpis writes nothing rather than inserting.
        _OcPlatIdHeg = id
        _OcPlatIdHegNacteno = nacteno
        Return id

    End Function

    ''' <summary>
    ''' Returns True only when the UPDATE or INSERT ran without an exception. If _OcPlatFx is
    ''' Nothing, reading OcplatId throws, the catch below handles it, and the result is False.
    ''' </summary>
    Friend Function NastavitCisloSubjektuPredpis(ByVal cisloSubjektuPredpis As Integer) As Boolean
        Dim rc As Boolean = False
        Dim sqlUpdate As String = "UPDATE poh_ocplat_heg SET ocplatheg = ? WHERE ocplat = ?"
        Dim sqlInsert As String = "INSERT INTO poh_ocplat_heg (ocplat, ocplatheg, vymahani) VALUES (?,?,0)"

        Try
            Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()
                Using com As New System.Data.OleDb.OleDbCommand()
                    com.Connection = conn
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = _OcPlatFx.OcplatId
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplatheg", System.Data.OleDb.OleDbType.Integer)).Value = cisloSubjektuPredpis

                    ' OLE DB binds parameters by position, not by name. The UPDATE needs ocplatheg
                    ' first and ocplat last, so the ocplat parameter is moved to the end. The
                    ' INSERT keeps the order in which the parameters were added. Which branch runs
                    ' depends on _OcPlatIdHeg, so DoplnIdOcplatHeg must be called first; if that
                    ' field is zero, a new row is inserted, unless the lookup failed.
                    If _OcPlatIdHeg <= 0 AndAlso Not _OcPlatIdHegNacteno Then Return False
                    ' Example: if the earlier lookup cached 57, the ocplat row is rewritten with
                    ' the new number; if it cached 0 after a clean read, a fresh row is inserted
                    ' with vymahani 0.
                    If _OcPlatIdHeg > 0 Then
                        com.CommandText = sqlUpdate
                        Dim prmOcplat As System.Data.OleDb.OleDbParameter = com.Parameters(0)
                        com.Parameters.RemoveAt(0)
                        com.Parameters.Add(prmOcplat)
                    Else
                        com.CommandText = sqlInsert
                    End If
                    com.ExecuteNonQuery()
                    rc = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            rc = False
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Does nothing without an Ocplat object. It has no Try, so database errors reach the caller.
    ''' </summary>
    Friend Sub VymazatPredpisChanged()
        If _OcPlatFx Is Nothing Then Exit Sub

        Dim sqlVymazani As String = "DELETE heg_pohl_changed WHERE id=?"
        Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()
            Using com As New System.Data.OleDb.OleDbCommand(sqlVymazani, conn)
                com.Parameters.Add(New System.Data.OleDb.OleDbParameter("id", System.Data.OleDb.OleDbType.Integer)).Value = _OcPlatFx.PohledavkaId
                com.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Looks up the remote type number whose reference_subjektu equals the given code, inside a
    ''' LogOnScope opened with the connection's SGC and LogonInfo.
    ''' </summary>
    Public Shared Function DejTypPredpisIdHeg(typPredpisZnakHeg As String, hegConnection As HegConnection) As Integer
        Using New Noris.Clients.ServiceGate.LogOnScope(hegConnection.SGC, hegConnection.LogonInfo)
            Dim typPredpisuIdHeg As Integer = 0
            Dim strTypZnakHeg As String = ""
            ' The code is pasted into the SQL text, so each single quote is doubled to keep it a
            ' valid literal; for example A'B becomes 'A''B'.
            strTypZnakHeg = "'" & Replace(typPredpisZnakHeg, "'", "''") & "'"
            Dim queryReq As New Noris.WS.ServiceGate.QuerySelectRequest() With {
                .SelectCommand = "SELECT cislo_subjektu FROM lcs.PrePredpisTyp WHERE reference_subjektu = " & strTypZnakHeg,
                .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
            }

            Dim resp = queryReq.Process(hegConnection.SGC)
            ' Takes the first row whose first column converts to Integer; rows that fail
            ' conversion are skipped. With no usable row, the result stays 0.
            For Each rowx As DataRow In resp.Table.Rows
                Try
                    typPredpisuIdHeg = CInt(rowx(0))
                    Exit For
                Catch ex As Exception

                End Try
            Next

            Return typPredpisuIdHeg
        End Using
    End Function

    ''' <summary>
    ''' Computes the next sequence number for a book as the highest poradove_cislo plus one. For
    ''' example, a maximum of 41 gives 42; a book with no records gives IsNull(NULL,0)+1 = 1. The
    ''' result is 0 only if no row comes back or the value will not convert.
    ''' </summary>
    Public Shared Function DejPoradoveCisloProKnihu(knihaIdHeg As Integer, hegConnection As HegConnection) As Integer
        Using New Noris.Clients.ServiceGate.LogOnScope(hegConnection.SGC, hegConnection.LogonInfo)

            Dim poradoveCislo As Integer = 0
            Dim queryReq As New Noris.WS.ServiceGate.QuerySelectRequest() With {
                .SelectCommand = "SELECT IsNull(max(poradove_cislo),0) + 1 FROM lcs.PrePredpis WHERE kniha = " & knihaIdHeg,
                .ResultType = Noris.WS.ServiceGate.QuerySelectResultType.DataTable
            }

            Dim resp = queryReq.Process(hegConnection.SGC)
            For Each rowx As DataRow In resp.Table.Rows
                Try
                    poradoveCislo = CInt(rowx(0))
                    Exit For
                Catch ex As Exception

                End Try
            Next

            Return poradoveCislo
        End Using
    End Function
    ''' <summary>
    ''' Reads ico through the join from poh_ocplat to poh_pohl for one ocplat and converts the
    ''' scalar with DbVal.ToDec; exceptions reach the caller.
    ''' </summary>
    Public Shared Function DejIcoMajitelePredpisu(ByVal ocplat As Integer) As Decimal
        Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()
            Using comm As New System.Data.OleDb.OleDbCommand("SELECT ico FROM poh_pohl p JOIN poh_ocplat o ON o.pohl = p.pohl WHERE ocplat = ?", conn)
                comm.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = ocplat
                Return DbVal.ToDec(comm.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Maps a one-character local type code to a remote abbreviation. A blank, "D" and any unlisted
    ''' value, including an empty string or Nothing, all give "POH".
    ''' </summary>
    Public Shared Function DejTypPredpisuZkrHeg(typPredpisZnakFx As String) As String
        Select Case typPredpisZnakFx
            Case " "
                Return "POH"
            Case "D"
                Return "POH"
            Case "O"
                Return "SPP"
            Case "Z"
                Return "ZPP"
            Case "N"
                Return "NAR"
            Case "P"
                Return "PAU"
            Case "E"
                Return "EXN"
            Case Else
                Return "POH"
        End Select
    End Function

    ''' <summary>
    ''' Runs up to three statements on one connection, each in its own command, with no transaction
    ''' around them. First it sets vymahani for the ocplat row, then it deletes all symbol rows for
    ''' that ocplat, and only when vymahat is 1 does it insert one row with the given variable
    ''' symbol and spec_sym 0. resultStr gathers each statement text with its values, one per line,
    ''' and ends with the exception text on failure.
    ''' </summary>
    Friend Shared Function AktualizovatPredpisZVypDoFenixu(ocplatFx As Integer, ByVal variabilniSymbolVyp As Double, vymahat As Byte, ByRef resultStr As String) As Boolean
        Dim rc As Boolean = False
        resultStr = ""
        Dim sqlUpdate As String = "UPDATE poh_ocplat_heg SET vymahani = ? WHERE ocplat = ?"
        Dim sqlDeleteSym As String = "DELETE poh_ocplat_symboly WHERE ocplat = ?"
        Dim sqlInsertSym As String = "INSERT INTO poh_ocplat_symboly (ocplat,var_sym,spec_sym) values (?,?,0)"
        Try
            Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
                conn.Open()
                Using com As New System.Data.OleDb.OleDbCommand()
                    com.Connection = conn
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("vymahani", System.Data.OleDb.OleDbType.Integer)).Value = vymahat
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = ocplatFx
                    com.CommandText = sqlUpdate
                    ' OLE DB binds by position, so the parameters are added in the same order as
                    ' the placeholders: vymahani first, then ocplat.
                    resultStr = com.CommandText & ", vymahani=" & vymahat.ToString & ", ocplat=" & ocplatFx.ToString + Chr(13) & Chr(10)
                    com.ExecuteNonQuery()
                End Using

                Using com As New System.Data.OleDb.OleDbCommand()
                    com.Connection = conn
                    com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = ocplatFx
                    com.CommandText = sqlDeleteSym
                    com.ExecuteNonQuery()
                    resultStr = resultStr & com.CommandText & ", ocplat=" & ocplatFx.ToString + Chr(13) & Chr(10)
                End Using

                'Vymahat=1
                If vymahat = 1 Then
                    Using com As New System.Data.OleDb.OleDbCommand()
                        com.Connection = conn
                        com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplat", System.Data.OleDb.OleDbType.Integer)).Value = ocplatFx
                        ' The Double argument is bound as an OLE DB Decimal parameter for var_sym.
                        com.Parameters.Add(New System.Data.OleDb.OleDbParameter("var_sym", System.Data.OleDb.OleDbType.Decimal)).Value = variabilniSymbolVyp
                        com.CommandText = sqlInsertSym
                        com.ExecuteNonQuery()
                        resultStr = resultStr & com.CommandText & ", var_sym=" & variabilniSymbolVyp.ToString & ", ocplat=" & ocplatFx.ToString + Chr(13) & Chr(10)

                        com.Parameters.ToString()
                    End Using

                    Using com As New System.Data.OleDb.OleDbCommand()
                        com.Connection = conn
                    End Using
                End If

                conn.Close()
            End Using
            ' Reached only if every statement succeeded; an exception skips it and returns False.
            rc = True
        Catch ex As Exception
            resultStr = resultStr & ex.ToString
            rc = False
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Deletes one record under the CLS_PRESYNCHRO number through a ServiceGate DeleteRequest and
    ''' returns True only on a Success response state. If an exception is thrown, resultStr is
    ''' replaced by the exception text, not appended to, and the function returns its default value
    ''' False.
    ''' </summary>
    Friend Shared Function VymazPriznakPredpisuProSynchroHeg(ByVal cislo_nonsubjektu As Integer, hegConn As HegConnection, ByRef resultStr As String) As Boolean
        Try
            resultStr = "Green: mazání synchronizační tab.VypPredpisSynchro: nonsubjekt =" & cislo_nonsubjektu.ToString()
            Using New Noris.Clients.ServiceGate.LogOnScope(hegConn.SGC, hegConn.LogonInfo)
                Dim dr As New Noris.WS.ServiceGate.DeleteRequest()
                dr.Records.Add(New Noris.WS.ServiceGate.DataRecord(CLS_PRESYNCHRO, cislo_nonsubjektu))
                Dim resp = dr.Process(hegConn.SGC)
                If resp.State = Noris.WS.ServiceGate.ResponseState.Success Then
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            resultStr = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Clears externi_id on the record with an update request, then deletes it. If the update
    ''' response carries no Records, the delete is skipped and the function falls through to its
    ''' default False.
    ''' </summary>
    Friend Shared Function VymazPredpisGreen(ByVal cislo_subjektu As Integer, hegConn As HegConnection, ByRef resultStr As String) As Boolean
        Try
            resultStr = "Green: mazání instatnce PrePredpis: subjekt =" & cislo_subjektu.ToString()
            Using New Noris.Clients.ServiceGate.LogOnScope(hegConn.SGC, hegConn.LogonInfo)
                Dim dataR As New Noris.WS.ServiceGate.DataRecord
                dataR = New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PREDPIS, cislo_subjektu)
                dataR.Master.SetAttribute("externi_id", System.DBNull.Value)
                Dim dr1 As New Noris.WS.ServiceGate.InsertUpdateRequest() With {.Action = Noris.WS.ServiceGate.InsertUpdateAction.Update}
                dr1.Records.Add(dataR)
                ' An exception from either request returns False here and leaves resultStr as the
                ' starting message. Only failures outside this block, such as opening the
                ' LogOnScope, append exception text in the outer catch.
                Try
                    Dim resp1 = dr1.Process(hegConn.SGC)
                    If Not resp1.Records Is Nothing Then
                        Dim dr2 As New Noris.WS.ServiceGate.DeleteRequest()
                        dr2.Records.Add(New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PREDPIS, cislo_subjektu))
                        Dim resp = dr2.Process(hegConn.SGC)
                        If resp.State = Noris.WS.ServiceGate.ResponseState.Success Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Using
        Catch ex As Exception
            resultStr = resultStr & ex.ToString
        End Try
    End Function
    ''' <summary>
    ''' Deletes one record under CLS_PRE_PAROVANI_PLATBY inside its own LogOnScope. It returns True
    ''' only on a Success state; on an exception it appends the text to resultStr and returns the
    ''' default False.
    ''' </summary>
    Friend Shared Function VymazParovaniPredpisPlatbaGreen(ByVal cislo_subjektu As Integer, hegConn As HegConnection, ByRef resultStr As String) As Boolean
        Try
            resultStr = "Green: mazání instatnce PreParovaniPLatba: subjekt =" & cislo_subjektu.ToString()
            Using New Noris.Clients.ServiceGate.LogOnScope(hegConn.SGC, hegConn.LogonInfo)
                Dim dr2 As New Noris.WS.ServiceGate.DeleteRequest()
                dr2.Records.Add(New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PAROVANI_PLATBY, cislo_subjektu))
                Dim resp = dr2.Process(hegConn.SGC)
                If resp.State = Noris.WS.ServiceGate.ResponseState.Success Then
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            resultStr = resultStr & ex.ToString
        End Try
    End Function
    ''' <summary>
    ''' Same delete as VymazParovaniPredpisPlatbaGreen, but it opens no LogOnScope and so runs under
    ''' whatever scope the caller already has open.
    ''' </summary>
    Friend Shared Function VymazParovaniPredpisPlatbaGreenVExistujiciInstanci(ByVal cislo_subjektu As Integer, hegConn As HegConnection, ByRef resultStr As String) As Boolean
        Try
            resultStr = "Green: mazání instatnce PreParovaniPLatba: subjekt =" & cislo_subjektu.ToString()
            Dim dr2 As New Noris.WS.ServiceGate.DeleteRequest()
            dr2.Records.Add(New Noris.WS.ServiceGate.DataRecord(CLS_PRE_PAROVANI_PLATBY, cislo_subjektu))
            Dim resp = dr2.Process(hegConn.SGC)
            If resp.State = Noris.WS.ServiceGate.ResponseState.Success Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            resultStr = resultStr & ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Deletes the local pairing rows for one parovaniheg value and returns the affected row count,
    ''' 0 if none match; exceptions reach the caller.
    ''' </summary>
    Public Shared Function VymazParovaniHeg(ByVal parovaniHeg As Integer) As Integer
        Dim pocetVymazanych As Integer = 0
        Dim sqlVymazani As String = "DELETE poh_parovani_heg WHERE parovaniheg=?"
        Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()
            Using com As New System.Data.OleDb.OleDbCommand(sqlVymazani, conn)
                com.Parameters.Add(New System.Data.OleDb.OleDbParameter("parovaniheg", System.Data.OleDb.OleDbType.Integer)).Value = parovaniHeg
                pocetVymazanych = com.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using

        Return pocetVymazanych
    End Function

    ''' <summary>
    ''' Deletes mapping rows by their remote number (ocplatheg), the value
    ''' NastavitCisloSubjektuPredpis writes, not by local ocplat. It returns the number of rows
    ''' removed and lets exceptions reach the caller.
    ''' </summary>
    Public Shared Function VymazOcplatHeg(ByVal predpisHeg As Integer) As Integer
        Dim pocetVymazanych As Integer = 0
        Dim sqlVymazaniOcplatHeg As String = "DELETE poh_ocplat_heg WHERE ocplatheg=?"
        Using conn As New System.Data.OleDb.OleDbConnection(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
            conn.Open()
            Using com As New System.Data.OleDb.OleDbCommand(sqlVymazaniOcplatHeg, conn)
                com.Parameters.Add(New System.Data.OleDb.OleDbParameter("ocplatheg", System.Data.OleDb.OleDbType.Integer)).Value = predpisHeg
                pocetVymazanych = com.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using

        Return pocetVymazanych
    End Function
End Class
