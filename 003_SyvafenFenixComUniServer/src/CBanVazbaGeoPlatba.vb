' Holds one link record of three integer values, id_obrat, platba_id and predpis_id, plus a
' read-only Id, all kept in the value array of a single lazily created CBanVazbaGeoPlatbaData.
' Every setter refuses a real change once mDbStav has left lNovy, so values are filled in on a
' fresh instance. UlozitSe accepts only the lNovy or ZmenenyKeSmazani state and passes the value
' array, the column description and the state to the shared CPohServer database server.
Imports Syvafen.Fenix.Poh

''' <summary>
''' Vazba banky, ruznych platebnich prikazu typu geoplatba 
''' a jejich jmennych predpisu.
''' </summary>
Public Class CBanVazbaGeoPlatba

#Region "Proměnné"

    ''' <summary>
    ''' Stays Nothing until DataObj first runs, so an instance that never touches a value allocates
    ''' no data object.
    ''' </summary>
    Dim mDataObj As Data.CBanVazbaGeoPlatbaData = Nothing
    ''' <summary>
    ''' Starts as lNovy, the only state in which setters accept a changed value and one of the two
    ''' states UlozitSe accepts.
    ''' </summary>
    Dim mDbStav As Spol.enStavDbObjektu = Spol.enStavDbObjektu.lNovy

#End Region ' Proměnné

#Region "Přístupové vlastnosti"

    Private ReadOnly Property DataObj() As Data.CBanVazbaGeoPlatbaData
        Get
            If mDataObj Is Nothing Then mDataObj = New Data.CBanVazbaGeoPlatbaData
            Return mDataObj
        End Get
    End Property

    Public ReadOnly Property Id() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.ID).Hodnota
        End Get
    End Property

    Public Property id_obrat() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.id_obrat).Hodnota
        End Get
        Set(ByVal Value As Int32)
            ' The guard runs only when the value actually differs: on a new object, setting 5
            ' passes, hands the state to the helper, then stores 5; on a saved object, assigning
            ' the stored 5 again skips the guard and does not throw, while 6 throws.
            If Value <> id_obrat Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'id_obrat' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.id_obrat).Hodnota = Value
        End Set
    End Property

    Public Property platba_id() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.platba_id).Hodnota
        End Get
        Set(ByVal Value As Int32)
            If Value <> platba_id Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'platba_id' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.platba_id).Hodnota = Value
        End Set
    End Property

    Public Property predpis_id() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.predpis_id).Hodnota
        End Get
        Set(ByVal Value As Int32)
            If Value <> predpis_id Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'predpis_id' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaGeoPlatbaData.enPDH.predpis_id).Hodnota = Value
        End Set
    End Property
#End Region ' Přístupové vlastnosti

#Region "Metody"

    Public Sub NastavitStavKeSmazani()
        Spol.Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    Public Sub UlozitSe()
        ' Any state other than lNovy or ZmenenyKeSmazani throws before the database is reached, so
        ' a record can only be written in one of those two states.
        If mDbStav <> Spol.enStavDbObjektu.lNovy And mDbStav <> Spol.enStavDbObjektu.ZmenenyKeSmazani Then
            Throw New InvalidOperationException("Metodu 'CBanVazbaGeoPlatba.UlozitSe' lze volat pouze na novem objektu nebo objektu ke smazani. Aktualni stav je '" & mDbStav & "'.")
        End If
        Poh.CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CBanVazbaGeoPlatbaData.PopisDbHodnot, mDbStav, True)

    End Sub

#End Region ' Metody

End Class
