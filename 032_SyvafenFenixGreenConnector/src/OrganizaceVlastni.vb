' Reads the settings of the own organisation from lcs.organizace_vlastni once, in the constructor,
' and exposes them as read-only properties. The constructor opens a logon scope, runs one select
' and copies the result columns into private fields, which nothing changes afterwards.
Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate

Public Class OrganizaceVlastni

    'Ukládá nastavení vlastní organizace
    Public Sub New(ByVal sgc As ServiceGateConnector, ByVal li As Noris.Clients.ServiceGate.LogOnInfo)

        Dim dt As DataTable
        'Otevření spojení se Serverem.
        Using New LogOnScope(sgc, li)
            Try
                Dim request As QuerySelectRequest = New QuerySelectRequest()
                request.SelectCommand = "SELECT cislo_subjektu, reference_subjektu, nazev_subjektu, ico, platce_dph" & " FROM lcs.organizace_vlastni"
                request.ResultType = QuerySelectResultType.DataTable

                dt = request.Process(sgc).Table
                ' Each row overwrites the fields, so with several rows the last one wins; with no
                ' rows every field keeps its default of 0 or Nothing.
                For Each dr As DataRow In dt.Rows
                    _CisloSubjektu = DbVal.ToInt(dr.Item("cislo_subjektu"))
                    _ReferenceSubjektu = DbVal.ToStr(dr.Item("reference_subjektu"))
                    _NazevSubjektu = DbVal.ToStr(dr.Item("nazev_subjektu"))
                    ' The column is read only if the result contains it; the select above does not
                    ' list it, so the field normally stays Nothing.
                    If dt.Columns.Contains("nazev_zkraceny") Then
                        _NazevZkraceny = DbVal.ToStr(dr.Item("nazev_zkraceny")) 'toto nikde není =)
                    End If
                    _IC = DbVal.ToStr(dr.Item("ico"))
                    If dt.Columns.Contains("dic") Then
                        _DIC = DbVal.ToStr(dr.Item("dic")) 'toto nikde není =)
                    End If
                    ' Kept as the text DbVal.ToStr produces, not converted to a Boolean.
                    _PlatceDPH = DbVal.ToStr(dr.Item("platce_dph"))
                Next
            Catch ex As Exception
                ' After an error the object is still created, holding whatever fields were set
                ' before the failure.
                MsgBox("Nastala chyba při pokusu o čtení Organizace vlastní:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using
    End Sub

    Private _CisloSubjektu As Integer
    Public ReadOnly Property CisloSubjektu() As Integer
        Get
            Return _CisloSubjektu
        End Get
    End Property

    Private _ReferenceSubjektu As String
    Public ReadOnly Property ReferenceSubjektu() As String
        Get
            Return _ReferenceSubjektu
        End Get
    End Property

    Private _NazevSubjektu As String
    Public ReadOnly Property NazevSubjektu() As String
        Get
            Return _NazevSubjektu
        End Get
    End Property

    Private _NazevZkraceny As String
    Public ReadOnly Property NazevZkraceny() As String
        Get
            Return _NazevZkraceny
        End Get
    End Property

    Private _PlatceDPH As String
    Public ReadOnly Property PlatceDPH() As String
        Get
            Return _PlatceDPH
        End Get
    End Property

    Private _IC As String
    Public ReadOnly Property IC() As String
        Get
            Return _IC
        End Get
    End Property

    Private _DIC As String
    Public ReadOnly Property DIC() As String
        Get
            Return _DIC
        End Get
    End Property


End Class
