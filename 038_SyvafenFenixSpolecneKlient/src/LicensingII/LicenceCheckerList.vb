' Combines several licence records, each a LicenceChecker, into one bindable list that answers
' licensing questions across all of them. The list is either loaded from the database by saved key
' names through LicenceRecordPersistor or left empty. Feature and ICO list queries walk every
' record and merge the answers. The yes/no licence checks stop at the first record that answers
' yes and remember its position in _actIndex. CustomerID, GUID, ICO, GetPrimaryICO and State then
' read from that remembered record, so callers should run a successful check first; otherwise they
' get the first record.
Imports System.ComponentModel

Namespace LicensingII

    Public Class LicenceCheckerList
        Inherits BindingList(Of LicenceChecker)

        ''' <summary>
        ''' Selects which LicenceChecker call mfGetLicensedFeaturesForAllItems makes for each
        ''' record, so the four public feature getters share one merge loop; the values are private
        ''' and compared only within this class.
        ''' </summary>
        Private Enum eLicensedFeaturesMode
            lfmFeaturesByICO = 1
            lfmFeaturesForAllSubjects = 2
            lfmSubFeaturesByICO = 3
            lfmSubFeaturesForAllSubjects = 4
        End Enum

        ''' <summary>
        ''' Selects which per-record ICO query mfGetGetListICOForAllItems makes, so the three public
        ''' ICO list getters share one union loop.
        ''' </summary>
        Private Enum eListIcoMode
            limAllSubjects = 1
            limByFeatureCode = 2
            limBySubFeatureCode = 3
        End Enum

        ''' <summary>
        ''' Index of the record the detail properties read from. It starts at 0 and is reset to 0 on
        ''' each database fill. Only a successful IsClientLicensed, IsFeatureLicensed or
        ''' IsSubFeatureLicensed call moves it; a failed check leaves it where it was.
        ''' </summary>
        Private _actIndex As Integer = 0

        ''' <summary>
        ''' Creates an empty list with nothing loaded, so the detail properties return String.Empty
        ''' and State returns RecordIsEmpty until items are added.
        ''' </summary>
        Public Sub New()

            MyBase.new()
        End Sub

        ''' <summary>
        ''' FillFromDB True loads all saved records at construction; False gives the same empty list
        ''' as the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal FillFromDB As Boolean)
            MyBase.new()
            If FillFromDB Then
                FillMeFromDB()
            End If
        End Sub

        ''' <summary>
        ''' Appends one LicenceChecker per saved key name, in the order the persistor returns them.
        ''' List positions follow that order, and _actIndex 0 then points at the first loaded
        ''' record.
        ''' </summary>
        Private Sub FillMeFromDB()
            Dim KeyNames() As String
            Dim lp As New LicenceRecordPersistor
            Dim NewItem As LicenceChecker

            KeyNames = lp.GetSavedLicenceRecordKeyNames
            _actIndex = 0

            If KeyNames.Length > 0 Then
                'Plnime tento list
                For i As Integer = 0 To UBound(KeyNames)
                    NewItem = New LicenceChecker
                    NewItem.LoadFromDBFull(KeyNames(i))
                    ' Stores the key on the item after loading, so each record in memory carries
                    ' the database entry it was loaded from.
                    NewItem.DbKeyName = KeyNames(i)
                    Me.Add(NewItem)
                Next
            End If

        End Sub

        ''' <summary>
        ''' Reads from the record at _actIndex. GUID and ICO follow the same rule. An empty list
        ''' returns String.Empty instead of indexing.
        ''' </summary>
        Public ReadOnly Property CustomerID() As String
            Get
                If Me.Count = 0 Then
                    Return String.Empty
                Else
                    Return Me.Item(_actIndex).CustomerID
                End If

            End Get
        End Property

        Public ReadOnly Property GUID() As String
            Get
                If Me.Count = 0 Then
                    Return String.Empty
                Else
                    Return Me.Item(_actIndex).GUID
                End If

            End Get
        End Property

        Public ReadOnly Property ICO() As String
            Get
                If Me.Count = 0 Then
                    Return String.Empty
                Else
                    Return Me.Item(_actIndex).ICO
                End If

            End Get
        End Property

        ''' <summary>
        ''' Delegates to the record at _actIndex, so the answer depends on which record the last
        ''' successful licence check selected.
        ''' </summary>
        Public Function GetPrimaryICO() As String
            If Me.Count = 0 Then
                Return String.Empty
            Else
                Return Me.Item(_actIndex).GetPrimaryICO
            End If
        End Function
#Region "Licensed features for ICO"
        ''' <summary>
        ''' The four public getters differ only in the mode they pass: one ICO or all subjects,
        ''' features or sub-features. The empty string passed by the all-subject forms is never read
        ''' in those modes.
        ''' </summary>
        Public Function GetLicensedFeatures(ByVal ICO As String) As LicenceFeatureList
            Return mfGetLicensedFeaturesForAllItems(eLicensedFeaturesMode.lfmFeaturesByICO, ICO)
        End Function
        Public Function GetLicensedFeatures() As LicenceFeatureList
            Return mfGetLicensedFeaturesForAllItems(eLicensedFeaturesMode.lfmFeaturesForAllSubjects, "")
        End Function
        Public Function GetLicensedSubFeatures(ByVal ICO As String) As LicenceFeatureList
            Return mfGetLicensedFeaturesForAllItems(eLicensedFeaturesMode.lfmSubFeaturesByICO, ICO)
        End Function
        Public Function GetLicensedSubFeatures() As LicenceFeatureList
            Return mfGetLicensedFeaturesForAllItems(eLicensedFeaturesMode.lfmSubFeaturesForAllSubjects, "")
        End Function

        ''' <summary>
        ''' Merges the per-record feature lists into one list with one entry per code. For each
        ''' later list, a code already present widens the validity window of the accumulated entry,
        ''' and a new code is appended. If the first records return Nothing, the accumulator is the
        ''' first list actually returned. With no records the result is Nothing.
        ''' </summary>
        Private Function mfGetLicensedFeaturesForAllItems(ByVal mode As eLicensedFeaturesMode, ByVal ICO As String) As LicenceFeatureList
            Dim lfl As LicenceFeatureList = Nothing
            Dim rlfl As LicenceFeatureList = Nothing

            For Each LR As LicenceChecker In Me
                Select Case mode
                    Case eLicensedFeaturesMode.lfmFeaturesByICO
                        lfl = LR.GetLicensedFeatures(ICO)
                    Case eLicensedFeaturesMode.lfmFeaturesForAllSubjects
                        lfl = LR.GetLicensedFeatures()
                    Case eLicensedFeaturesMode.lfmSubFeaturesByICO
                        lfl = LR.GetLicensedSubFeatures(ICO)
                    Case eLicensedFeaturesMode.lfmSubFeaturesForAllSubjects
                        lfl = LR.GetLicensedSubFeatures()
                End Select
                If rlfl Is Nothing Then
                    ' rlfl refers to the list object returned for this record, not a copy, so
                    ' later widening and appending change that same object.
                    rlfl = lfl
                Else
                    Dim found As Boolean
                    Dim r2lfi As LicenceFeature

                    'Sloučení dvou objektů
                    For Each r1lfi As LicenceFeature In lfl
                        found = False
                        ' The inner loop does not stop at the first match, so every accumulated
                        ' entry with the same code is widened.
                        For Each r2lfi In rlfl
                            If r1lfi.Code = r2lfi.Code Then
                                found = True
                                'Zjištění maximu platného období 
                                If (r1lfi.FromDate Is Nothing Or r2lfi.FromDate Is Nothing) Then
                                    r2lfi.FromDate = Nothing
                                ElseIf r1lfi.FromDate < r2lfi.FromDate Then
                                    r2lfi.FromDate = r1lfi.FromDate
                                End If
                                ' Mirrors the start rule for the end: a missing end on either side
                                ' leaves the merged end open; otherwise the later end is kept.
                                If (r1lfi.ToDate Is Nothing Or r2lfi.ToDate Is Nothing) Then
                                    r2lfi.ToDate = Nothing
                                ElseIf r1lfi.ToDate > r2lfi.ToDate Then
                                    r2lfi.ToDate = r1lfi.ToDate
                                End If
                            End If
                        Next
                        If Not found Then
                            ' A code not yet present is appended as the same feature object from
                            ' the current record's list, not a copy.
                            rlfl.Add(r1lfi)
                        End If
                    Next
                End If
            Next
            Return rlfl
        End Function
#End Region
#Region "Lists of ICO"
        ''' <summary>
        ''' GetListICO passes an empty string, which the all-subjects mode ignores; the other two
        ''' getters pass their code through as featureCode.
        ''' </summary>
        Public Function GetListICO() As String()
            Return mfGetGetListICOForAllItems(eListIcoMode.limAllSubjects, "")
        End Function

        Public Function GetListICOByFeatureCode(ByVal featureCode As String) As String()
            Return mfGetGetListICOForAllItems(eListIcoMode.limByFeatureCode, featureCode)
        End Function

        Public Function GetListICOBySubFeatureCode(ByVal SubFeatureCode As String) As String()
            Return mfGetGetListICOForAllItems(eListIcoMode.limBySubFeatureCode, SubFeatureCode)
        End Function

        ''' <summary>
        ''' Builds the union of the ICO arrays returned by each record and keeps first-seen order.
        ''' The first array received is taken as is, including any repeats inside it. Later arrays
        ''' add only values not yet present, found by a linear scan. Records returning Nothing are
        ''' skipped, and if no array is returned the result is Nothing.
        ''' </summary>
        Private Function mfGetGetListICOForAllItems(ByVal mode As eListIcoMode, ByVal featureCode As String) As String()
            Dim Parse1() As String = Nothing
            Dim Parse2() As String = Nothing

            Dim QueryResultNotEmpty As Boolean
            Dim TempArrLen As Integer
            Dim OldArrLen As Integer

            For Each litem As LicenceChecker In Me
                Select Case mode
                    Case eListIcoMode.limAllSubjects
                        Parse1 = litem.GetListICO
                    Case eListIcoMode.limByFeatureCode
                        Parse1 = litem.GetListICOByFeatureCode(featureCode)
                    Case eListIcoMode.limBySubFeatureCode
                        Parse1 = litem.GetListICOBySubFeatureCode(featureCode)
                End Select

                If Parse2 Is Nothing Then
                    Parse2 = Parse1
                ElseIf Parse1 IsNot Nothing Then
                    For i As Integer = 0 To UBound(Parse1)
                        QueryResultNotEmpty = False
                        For j As Integer = 0 To UBound(Parse2)
                            If Parse2(j) = Parse1(i) Then
                                QueryResultNotEmpty = True
                                Exit For
                            End If
                        Next
                        ' Grows the array by one slot and stores the new ICO there. For example,
                        ' Parse2 holding A and B has UBound 1, so TempArrLen is 2, ReDim Preserve
                        ' gives indexes 0 to 2, and C lands at index 2.
                        If Not QueryResultNotEmpty Then
                            'Zjištění délky nového pole + 1 (High bound)
                            TempArrLen = UBound(Parse2) + 1
                            'Uložení hodnoty do staré velikosi pole
                            OldArrLen = TempArrLen
                            'Redeclare cílové proměné a nastavení velikosti nové velikosti pole
                            ReDim Preserve Parse2(TempArrLen)
                            'Do nového pole se v velikost původního uloží nová hodnota
                            Parse2(OldArrLen) = Parse1(i)

                        End If
                    Next
                End If
            Next
            Return Parse2

        End Function

#End Region

        ''' <summary>
        ''' Unlike the feature checks, this scans records in every state, including empty ones. It
        ''' stops at the first record that licenses the ICO and remembers that record's index for
        ''' the detail properties.
        ''' </summary>
        Public Function IsClientLicensed(ByVal ICO As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.IsClientLicensed(ICO) Then
                    IsLicensed = True
                    _actIndex = Me.IndexOf(LR)
                    Exit For
                End If
            Next
            Return IsLicensed

        End Function

        ''' <summary>
        ''' Same first-match search, keyed by municipal code. The matching record becomes the one at
        ''' _actIndex.
        ''' </summary>
        Public Function IsClientLicensed(ByVal MunicipalCode As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.IsClientLicensed(MunicipalCode) Then
                    IsLicensed = True
                    _actIndex = Me.IndexOf(LR)
                    Exit For
                End If
            Next
            Return IsLicensed

        End Function

#Region "Features licensing"
        ''' <summary>
        ''' Records in the RecordIsEmpty state are skipped without asking them. The first record
        ''' that licenses the feature for the ICO becomes the remembered record, and later records
        ''' are not checked.
        ''' </summary>
        Public Function IsFeatureLicensed(ByVal ICO As String, ByVal FeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(ICO, FeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsFeatureLicensed(ByVal MunicipalCode As Integer, ByVal FeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(MunicipalCode, FeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        ''' <summary>
        ''' Without a subject argument, each record's own overload decides which subject it checks;
        ''' the search and index rules stay the same.
        ''' </summary>
        Public Function IsFeatureLicensed(ByVal FeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(FeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        ''' <summary>
        ''' The position overloads identify the feature by ordinal position instead of code.
        ''' Otherwise they follow the same skip and first-match rules as the code overloads.
        ''' </summary>
        Public Function IsFeatureLicensed(ByVal ICO As String, ByVal FeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(ICO, FeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsFeatureLicensed(ByVal MunicipalCode As Integer, ByVal FeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(MunicipalCode, FeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsFeatureLicensed(ByVal FeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsFeatureLicensed(FeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function
#End Region
#Region "Sub-Features licensing"
        ''' <summary>
        ''' Sub-feature checks keep the feature-check rules: empty records are skipped, and the
        ''' first match wins and moves _actIndex.
        ''' </summary>
        Public Function IsSubFeatureLicensed(ByVal ICO As String, ByVal SubFeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(ICO, SubFeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsSubFeatureLicensed(ByVal MunicipalCode As Integer, ByVal SubFeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(MunicipalCode, SubFeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsSubFeatureLicensed(ByVal SubFeatureCode As String) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(SubFeatureCode) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsSubFeatureLicensed(ByVal ICO As String, ByVal SubFeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(ICO, SubFeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsSubFeatureLicensed(ByVal MunicipalCode As Integer, ByVal SubFeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(MunicipalCode, SubFeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function

        Public Function IsSubFeatureLicensed(ByVal SubFeaturePosition As Integer) As Boolean
            Dim IsLicensed As Boolean = False

            For Each LR As LicenceChecker In Me
                If LR.State <> LicenceChecker.eLicenceRecordState.RecordIsEmpty Then
                    If LR.IsSubFeatureLicensed(SubFeaturePosition) Then
                        IsLicensed = True
                        _actIndex = Me.IndexOf(LR)
                        Exit For
                    End If
                End If
            Next
            Return IsLicensed
        End Function
#End Region

        ''' <summary>
        ''' Reports the state of the record at _actIndex. With no items it returns RecordIsEmpty,
        ''' the same state the feature checks skip.
        ''' </summary>
        Public ReadOnly Property State As LicenceChecker.eLicenceRecordState
            Get
                If Me.Count = 0 Then
                    Return LicenceChecker.eLicenceRecordState.RecordIsEmpty
                Else
                    Return Me.Item(_actIndex).State
                End If
            End Get
        End Property
    End Class
End Namespace
