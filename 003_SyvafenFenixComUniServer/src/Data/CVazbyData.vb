Imports Syvafen.Fenix.Data

Namespace Data
    ''' <summary>
    ''' The rows of one link table loaded by a condition on one column; deleting removes every loaded row.
    ''' </summary>
    Friend MustInherit Class CVazbaDataSez(Of T)
        Inherits List(Of T)

        Protected MustOverride ReadOnly Property Popis() As CPolePopisuDbHodnot
        Protected MustOverride Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As T
        Protected MustOverride Function HodnotyRadku(ByVal aRadek As T) As CPoleDbHodnot

        ''' <summary>Deletes every loaded link from the database.</summary>
        Friend Sub VseSmazat(ByVal aDbServer As CDbServer)
            For Each lVazba As T In Me
                aDbServer.SmazatObjektVDb(HodnotyRadku(lVazba), Popis)
            Next
        End Sub

        ''' <summary>Loads the rows whose Int32 column aSloupec holds aId.</summary>
        Protected Sub NaplnitPodleSloupce(ByVal aSloupec As Integer, ByVal aId As Int32, ByVal aDbServer As CDbServer)
            Dim lId As New CDbHodnotaInt32
            lId.Hodnota = aId
            NaplnitSePodleSqlPodminky(lId.DatSqlPodminku_Rovno(aDbServer, Popis.DatPopisSTabulkou(aSloupec)), aDbServer)
        End Sub

        Protected Sub NaplnitSePodleSqlPodminky(ByVal aPodminka As String, ByVal aDbServer As CDbServer)
            Me.Clear()
            Dim lPopis As CPolePopisuDbHodnot = Popis
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz("SELECT " & lPopis.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopis.DatNazevTabulky() & " WHERE " & aPodminka)
            Try
                While dr.Read()
                    Me.Add(NovyRadek(dr, aDbServer.DatTypDatabaze()))
                End While
            Finally
                dr.Close()
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' One row of the link table c_ban_vazba_poh: a bank turnover paid into a Fenix receivable instalment.
    ''' </summary>
    Friend Class CBanVazbaPohData
        Public Enum enPDH As Short
            <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> ID = 0
            <FenDataAtr_Int32("id_obrat", False)> id_obrat = 1
            <FenDataAtr_Int32("id_splatka", False)> id_splatka = 2
            <FenDataAtr_Int32("ocplat", False)> ocplat = 3
            <FenDataAtr_Int32("pohl", False)> pohl = 4
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("c_ban_vazba_poh", GetType(enPDH))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class

    Friend Class CBanVazbaPohDataSez
        Inherits CVazbaDataSez(Of CBanVazbaPohData)

        ''' <summary>Loads the links whose id_splatka is the given id.</summary>
        Friend Sub NaplnitPodleIdSplatky(ByVal aId As Int32, ByVal aDbServer As CDbServer)
            NaplnitPodleSloupce(CBanVazbaPohData.enPDH.id_splatka, aId, aDbServer)
        End Sub

        Protected Overrides ReadOnly Property Popis() As CPolePopisuDbHodnot
            Get
                Return CBanVazbaPohData.PopisDbHodnot
            End Get
        End Property

        Protected Overrides Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CBanVazbaPohData
            Return New CBanVazbaPohData(aDR, aTypDatabaze)
        End Function

        Protected Overrides Function HodnotyRadku(ByVal aRadek As CBanVazbaPohData) As CPoleDbHodnot
            Return aRadek.PoleDbHodnot
        End Function
    End Class

    ''' <summary>
    ''' One row of the link table c_ban_vazba_sloz_poh: a postal order paid into a Fenix receivable instalment.
    ''' </summary>
    Friend Class CBanVazbaSlozPohData
        Public Enum enPDH As Short
            <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> ID = 0
            <FenDataAtr_Int32("id_platba", False)> id_platba = 1
            <FenDataAtr_Int32("splatka", False)> splatka = 2
            <FenDataAtr_Int32("ocplat", False)> ocplat = 3
            <FenDataAtr_Int32("pohl", False)> pohl = 4
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("c_ban_vazba_sloz_poh", GetType(enPDH))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class

    Friend Class CBanVazbaSlozPohDataSez
        Inherits CVazbaDataSez(Of CBanVazbaSlozPohData)

        ''' <summary>Loads the links whose splatka is the given id.</summary>
        Friend Sub NaplnitPodleIdSplatky(ByVal aId As Int32, ByVal aDbServer As CDbServer)
            NaplnitPodleSloupce(CBanVazbaSlozPohData.enPDH.splatka, aId, aDbServer)
        End Sub

        Protected Overrides ReadOnly Property Popis() As CPolePopisuDbHodnot
            Get
                Return CBanVazbaSlozPohData.PopisDbHodnot
            End Get
        End Property

        Protected Overrides Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CBanVazbaSlozPohData
            Return New CBanVazbaSlozPohData(aDR, aTypDatabaze)
        End Function

        Protected Overrides Function HodnotyRadku(ByVal aRadek As CBanVazbaSlozPohData) As CPoleDbHodnot
            Return aRadek.PoleDbHodnot
        End Function
    End Class

    ''' <summary>
    ''' One row of the link table c_ban_vazba_geo_platba: a bank turnover paid into a Geovap payment.
    ''' </summary>
    Friend Class CBanVazbaGeoPlatbaData
        Public Enum enPDH As Short
            <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> ID = 0
            <FenDataAtr_Int32("id_obrat", False)> id_obrat = 1
            <FenDataAtr_Int32("platba_id", False)> platba_id = 2
            <FenDataAtr_Int32("predpis_id", False)> predpis_id = 3
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("c_ban_vazba_geo_platba", GetType(enPDH))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public ReadOnly Property platba_id() As Int32
            Get
                Return CType(PoleDbHodnot.DatHodnotu(enPDH.platba_id), CDbHodnotaInt32).Hodnota
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class

    Friend Class CBanVazbaGeoPlatbaDataSez
        Inherits CVazbaDataSez(Of CBanVazbaGeoPlatbaData)

        ''' <summary>Loads the links whose id_obrat is the given id.</summary>
        Friend Sub NaplnitPodleIdObrat(ByVal aId As Int32, ByVal aDbServer As CDbServer)
            NaplnitPodleSloupce(CBanVazbaGeoPlatbaData.enPDH.id_obrat, aId, aDbServer)
        End Sub

        Protected Overrides ReadOnly Property Popis() As CPolePopisuDbHodnot
            Get
                Return CBanVazbaGeoPlatbaData.PopisDbHodnot
            End Get
        End Property

        Protected Overrides Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CBanVazbaGeoPlatbaData
            Return New CBanVazbaGeoPlatbaData(aDR, aTypDatabaze)
        End Function

        Protected Overrides Function HodnotyRadku(ByVal aRadek As CBanVazbaGeoPlatbaData) As CPoleDbHodnot
            Return aRadek.PoleDbHodnot
        End Function
    End Class

    ''' <summary>
    ''' One row of the link table c_ban_vazba_sloz_geo: a postal order paid into a Geovap payment.
    ''' </summary>
    Friend Class CBanVazbaSlozGeoData
        Public Enum enPDH As Short
            <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> ID = 0
            <FenDataAtr_Int32("id_platba", False)> id_platba = 1
            <FenDataAtr_Int32("id_geo_platba", False)> id_geo_platba = 2
            <FenDataAtr_Int32("predpis_id", False)> predpis_id = 3
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("c_ban_vazba_sloz_geo", GetType(enPDH))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public ReadOnly Property id_geo_platba() As Int32
            Get
                Return CType(PoleDbHodnot.DatHodnotu(enPDH.id_geo_platba), CDbHodnotaInt32).Hodnota
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class

    Friend Class CBanVazbaSlozGeoDataSez
        Inherits CVazbaDataSez(Of CBanVazbaSlozGeoData)

        ''' <summary>Loads the links whose id_platba is the given id.</summary>
        Friend Sub NaplnitPodleIdObrat(ByVal aId As Int32, ByVal aDbServer As CDbServer)
            NaplnitPodleSloupce(CBanVazbaSlozGeoData.enPDH.id_platba, aId, aDbServer)
        End Sub

        Protected Overrides ReadOnly Property Popis() As CPolePopisuDbHodnot
            Get
                Return CBanVazbaSlozGeoData.PopisDbHodnot
            End Get
        End Property

        Protected Overrides Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CBanVazbaSlozGeoData
            Return New CBanVazbaSlozGeoData(aDR, aTypDatabaze)
        End Function

        Protected Overrides Function HodnotyRadku(ByVal aRadek As CBanVazbaSlozGeoData) As CPoleDbHodnot
            Return aRadek.PoleDbHodnot
        End Function
    End Class

    ''' <summary>
    ''' One row of the link table c_pok_vazba_geo_platba: a cash-desk movement paid into a Geovap payment.
    ''' </summary>
    Friend Class CPokVazbaGeoPlatbaData
        Public Enum enPDH As Short
            <FenDataAtr_Int32("id", False), FenDataAtr_SlozkaUnikatnihoKlice> ID = 0
            <FenDataAtr_Int32("pohyb", False)> pohyb = 1
            <FenDataAtr_Int32("platba_id", False)> platba_id = 2
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("c_pok_vazba_geo_platba", GetType(enPDH))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public ReadOnly Property platba_id() As Int32
            Get
                Return CType(PoleDbHodnot.DatHodnotu(enPDH.platba_id), CDbHodnotaInt32).Hodnota
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class

    Friend Class CPokVazbaGeoPlatbaDataSez
        Inherits CVazbaDataSez(Of CPokVazbaGeoPlatbaData)

        ''' <summary>Loads the links whose pohyb is the given id.</summary>
        Friend Sub NaplnitPodleIdObrat(ByVal aId As Int32, ByVal aDbServer As CDbServer)
            NaplnitPodleSloupce(CPokVazbaGeoPlatbaData.enPDH.pohyb, aId, aDbServer)
        End Sub

        Protected Overrides ReadOnly Property Popis() As CPolePopisuDbHodnot
            Get
                Return CPokVazbaGeoPlatbaData.PopisDbHodnot
            End Get
        End Property

        Protected Overrides Function NovyRadek(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CPokVazbaGeoPlatbaData
            Return New CPokVazbaGeoPlatbaData(aDR, aTypDatabaze)
        End Function

        Protected Overrides Function HodnotyRadku(ByVal aRadek As CPokVazbaGeoPlatbaData) As CPoleDbHodnot
            Return aRadek.PoleDbHodnot
        End Function
    End Class

    ''' <summary>
    ''' One accounting template of the receivables module (table poh_sablona).
    ''' </summary>
    Friend Class CUcetniSablonaData
        Public Enum enUdaj As Short
            <FenDataAtr_Int16("id_sab", False), FenDataAtr_SlozkaUnikatnihoKlice> id_sab = 0
            <FenDataAtr_Int16("typ_pred", False)> typ_pred = 1
            <FenDataAtr_StringFix("txt_sab", False, 50)> txt_sab = 2
            <FenDataAtr_Int16("koef_sab", False)> koef_sab = 3
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_sablona", GetType(enUdaj))
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aDbServer As CDbServer)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aDbServer.DatTypDatabaze())
        End Sub
    End Class
End Namespace
