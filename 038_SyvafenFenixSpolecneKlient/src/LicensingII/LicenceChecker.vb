' Decrypts a licence record, checks its signature and deserializes it, then answers questions
' about which subjects hold which features and sub-features. Subjects are found either by an ICO
' string or by a municipal code. Each public query first checks _CheckerList, which only
' LoadFromDBFull sets when several stored keys exist; if it is set, the call is forwarded to that
' list, otherwise it is answered from the single _LicenceRecord. Loading runs from a constructor
' or LoadFromDBFull through LoadLicenceRecord, Init and ReadLicenceRecord, which records in
' _LicenceRecordState the stage where loading stopped. While no record is loaded, the queries
' return Nothing, an empty string or False.
Namespace LicensingII
Public Class LicenceChecker
  Private _EncryptedLicenceRecord As String
  ''' <summary>
  ''' The ICO passed to the last Init, which DecryptXmlLicenceRecord receives together with the
  ''' encrypted text; after a successful fallback load it is the ICO that LoadLicenceRecord saves as
  ''' primary.
  ''' </summary>
  Private _ICO As String
  Private _LicenceRecordState As eLicenceRecordState
  Private _LicenceRecord As LicenceRecord
  Private _GUID As String
  Private _CustomerID As String
  ''' <summary>
  ''' When this is not Nothing, every public property and query below ignores the local fields and
  ''' delegates to this list, including State.
  ''' </summary>
  Private _CheckerList As LicenceCheckerList

  ''' <summary>
  ''' Resets the instance to the empty, not-loaded state; _CheckerList and _DbKeyName are left as
  ''' they are.
  ''' </summary>
  Private Sub SetDefaultValues()
    _LicenceRecordState = eLicenceRecordState.RecordIsEmpty
    _EncryptedLicenceRecord = ""
    _ICO = ""
    _LicenceRecord = Nothing
    _GUID = ""
    _CustomerID = ""
  End Sub

  ''' <summary>
  ''' Filled from the deserialized record only after ReadLicenceRecord succeeds; otherwise it is an
  ''' empty string.
  ''' </summary>
  Public ReadOnly Property CustomerID() As String
    Get

      If _CheckerList Is Nothing Then
        Return _CustomerID
      Else
        Return _CheckerList.CustomerID
      End If

    End Get
  End Property

  Public ReadOnly Property GUID() As String
    Get
      If _CheckerList Is Nothing Then
        Return _GUID
      Else
        Return _CheckerList.GUID
      End If
    End Get
  End Property

  ''' <summary>
  ''' Returns the local ICO that was tried last; after a failed fallback load SetDefaultValues
  ''' clears it to an empty string.
  ''' </summary>
  Public ReadOnly Property ICO() As String
    Get
      If _CheckerList Is Nothing Then
        Return _ICO
      Else
        Return _CheckerList.ICO
      End If
    End Get
  End Property

  ''' <summary>
  ''' Finds the one client whose ICO matches and returns its licensed features; returns Nothing when
  ''' no record is loaded or the ICO is not in the client list.
  ''' </summary>
  Public Function GetLicensedFeatures(ByVal ICO As String) As LicenceFeatureList
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return Nothing
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return Nothing
        Else
          Return oLicenceClient.GetLicensedFeatures()
        End If
      End If
    Else
      Return _CheckerList.GetLicensedFeatures(ICO)
    End If
  End Function

  ''' <summary>
  ''' Without a checker list, builds the union of the licensed features of every client in the
  ''' record, with duplicate codes merged.
  ''' </summary>
  Public Function GetLicensedFeatures() As LicenceFeatureList
    If _CheckerList Is Nothing Then
      Return GetLicensedFeaturesForAllSubjects(LicenceFeatureList.TypeOfContent.Features)
    Else
      Return _CheckerList.GetLicensedFeatures()
    End If
  End Function

  Public Function GetLicensedSubFeatures(ByVal ICO As String) As LicenceFeatureList
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return Nothing
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return Nothing
        Else
          Return oLicenceClient.GetLicensedSubFeatures()
        End If
      End If
    Else
      Return _CheckerList.GetLicensedSubFeatures(ICO)
    End If
  End Function

  ''' <summary>
  ''' Same merge as the parameterless GetLicensedFeatures, but over each client's licensed
  ''' sub-features.
  ''' </summary>
  Public Function GetLicensedSubFeatures() As LicenceFeatureList
    If _CheckerList Is Nothing Then
      Return GetLicensedFeaturesForAllSubjects(LicenceFeatureList.TypeOfContent.SubFeatures)
    Else
      Return _CheckerList.GetLicensedSubFeatures()
    End If
  End Function

  ''' <summary>
  ''' Returns the IcoCode of the record's primary client, or String.Empty when there is no record or
  ''' no primary entry, so callers can test for "" without a null check.
  ''' </summary>
  Public Function GetPrimaryICO() As String
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return String.Empty
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetPrimaryRecord()
        If oLicenceClient Is Nothing Then
          Return String.Empty
        Else
          Return oLicenceClient.IcoCode
        End If
      End If
    Else
      Return _CheckerList.GetPrimaryICO()
    End If
  End Function

  Public Function GetListICO() As String()
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return Nothing
      Else
        ' With zero clients the bound is -1, which gives an empty array rather than Nothing, so
        ' Nothing here means only that no record is loaded.
        Dim aReturn(_LicenceRecord.LicenceClientList.Count - 1) As String

        For iCounter As Integer = 0 To _LicenceRecord.LicenceClientList.Count - 1
          aReturn(iCounter) = CType(_LicenceRecord.LicenceClientList(iCounter), LicenceClient).IcoCode
        Next iCounter

        Return aReturn
      End If
    Else
      Return _CheckerList.GetListICO()
    End If
  End Function

  Public Function GetListICOByFeatureCode(ByVal FeatureCode As String) As String()
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return Nothing
      Else
        ' The array starts as Nothing and grows by one per match with ReDim Preserve; when no
        ' client has the feature enabled, Nothing is returned rather than an empty array. Example:
        ' clients A (enabled), B (feature absent), C (enabled) move iIndex -1 to 0 to 1 and return
        ' {A, C}.
        Dim aReturn As String() = Nothing
        Dim iIndex As Integer = -1

        For Each oClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oFeature As LicenceFeature = oClient.FeatureList.GetItemByCode(FeatureCode)
          ' A feature listed for a client still counts only if IsNowEnabled is true at the time of
          ' the call.
          If Not oFeature Is Nothing AndAlso oFeature.IsNowEnabled Then
            iIndex += 1
            ReDim Preserve aReturn(iIndex)
            aReturn(iIndex) = oClient.IcoCode
          End If
        Next

        Return aReturn
      End If
    Else
      Return _CheckerList.GetListICOByFeatureCode(FeatureCode)
    End If
  End Function

  Public Function GetListICOBySubFeatureCode(ByVal SubFeatureCode As String) As String()
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return Nothing
      Else
        ' Same growth pattern as GetListICOByFeatureCode, but it checks each client's
        ' SubFeatureList, so it also returns Nothing when nothing matches.
        Dim aReturn As String() = Nothing
        Dim iIndex As Integer = -1

        For Each oClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oSubFeature As LicenceFeature = oClient.SubFeatureList.GetItemByCode(SubFeatureCode)
          If Not oSubFeature Is Nothing AndAlso oSubFeature.IsNowEnabled Then
            iIndex += 1
            ReDim Preserve aReturn(iIndex)
            aReturn(iIndex) = oClient.IcoCode
          End If
        Next

        Return aReturn
      End If
    Else
      Return _CheckerList.GetListICOBySubFeatureCode(SubFeatureCode)
    End If
  End Function

  ''' <summary>
  ''' A client counts as licensed only because it is present in the record; none of its features are
  ''' checked.
  ''' </summary>
  Public Function IsClientLicensed(ByVal ICO As String) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        If _LicenceRecord.LicenceClientList.GetItemByICO(ICO) Is Nothing Then
          Return False
        Else
          Return True
        End If
      End If
    Else
      Return _CheckerList.IsClientLicensed(ICO)
    End If
  End Function

  Public Function IsClientLicensed(ByVal MunicipalCode As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        ' The Integer is converted to its decimal string for the lookup, so a code written with
        ' leading zeros, such as 00512, is looked up as "512".
        If _LicenceRecord.LicenceClientList.GetItemByMunicipalCode(MunicipalCode.ToString) Is Nothing Then
          Return False
        Else
          Return True
        End If
      End If
    Else
      Return _CheckerList.IsClientLicensed(MunicipalCode)
    End If
  End Function

  ''' <summary>
  ''' Three conditions must hold, each of which otherwise gives False: a loaded record, a client
  ''' with this ICO, and a feature with this code; the result is then the feature's IsNowEnabled.
  ''' </summary>
  Public Function IsFeatureLicensed(ByVal ICO As String, ByVal FeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByCode(FeatureCode)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsFeatureLicensed(ICO, FeatureCode)
    End If
  End Function

  Public Function IsFeatureLicensed(ByVal MunicipalCode As Integer, ByVal FeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByMunicipalCode(MunicipalCode.ToString)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByCode(FeatureCode)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsFeatureLicensed(MunicipalCode, FeatureCode)
    End If
  End Function

  ''' <summary>
  ''' True as soon as any client has the code enabled; False when no record is loaded or no client
  ''' qualifies.
  ''' </summary>
  Public Function IsFeatureLicensed(ByVal FeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If Not _LicenceRecord Is Nothing Then
        For Each oLicenceClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByCode(FeatureCode)
          If Not oLicenceFeature Is Nothing Then
            If oLicenceFeature.IsNowEnabled Then Return True
          End If
        Next
      End If
      Return False
    Else
      Return _CheckerList.IsFeatureLicensed(FeatureCode)
    End If
  End Function

  ''' <summary>
  ''' The overloads differ only in parameter types. An Integer second argument means a position in
  ''' FeatureList rather than a code, and an Integer first argument means a municipal code rather
  ''' than an ICO, so the argument types decide which lookup runs.
  ''' </summary>
  Public Function IsFeatureLicensed(ByVal ICO As String, ByVal FeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByPosition(FeaturePosition)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsFeatureLicensed(ICO, FeaturePosition)
    End If
  End Function

  Public Function IsFeatureLicensed(ByVal MunicipalCode As Integer, ByVal FeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByMunicipalCode(MunicipalCode.ToString)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByPosition(FeaturePosition)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsFeatureLicensed(MunicipalCode, FeaturePosition)
    End If
  End Function

  ''' <summary>
  ''' A single Integer argument is a feature position checked across all clients; a single String
  ''' argument goes to the overload that checks by code.
  ''' </summary>
  Public Function IsFeatureLicensed(ByVal FeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If Not _LicenceRecord Is Nothing Then
        For Each oLicenceClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.FeatureList.GetItemByPosition(FeaturePosition)
          If Not oLicenceFeature Is Nothing Then
            If oLicenceFeature.IsNowEnabled Then Return True
          End If
        Next
      End If
      Return False
    Else
      Return _CheckerList.IsFeatureLicensed(FeaturePosition)
    End If
  End Function

  ''' <summary>
  ''' Mirrors IsFeatureLicensed by ICO and code, but searches the client's SubFeatureList.
  ''' </summary>
  Public Function IsSubFeatureLicensed(ByVal ICO As String, ByVal SubFeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByCode(SubFeatureCode)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsSubFeatureLicensed(ICO, SubFeatureCode)
    End If
  End Function

  Public Function IsSubFeatureLicensed(ByVal MunicipalCode As Integer, ByVal SubFeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByMunicipalCode(MunicipalCode.ToString)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByCode(SubFeatureCode)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsSubFeatureLicensed(MunicipalCode, SubFeatureCode)
    End If
  End Function

  ''' <summary>
  ''' True when any client has this sub-feature code enabled; it stops at the first match.
  ''' </summary>
  Public Function IsSubFeatureLicensed(ByVal SubFeatureCode As String) As Boolean
    If _CheckerList Is Nothing Then
      If Not _LicenceRecord Is Nothing Then
        For Each oLicenceClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByCode(SubFeatureCode)
          If Not oLicenceFeature Is Nothing Then
            If oLicenceFeature.IsNowEnabled Then Return True
          End If
        Next
      End If
      Return False
    Else
      Return _CheckerList.IsSubFeatureLicensed(SubFeatureCode)
    End If
  End Function

  Public Function IsSubFeatureLicensed(ByVal ICO As String, ByVal SubFeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByICO(ICO)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByPosition(SubFeaturePosition)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsSubFeatureLicensed(ICO, SubFeaturePosition)
    End If
  End Function

  Public Function IsSubFeatureLicensed(ByVal MunicipalCode As Integer, ByVal SubFeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If _LicenceRecord Is Nothing Then
        Return False
      Else
        Dim oLicenceClient As LicenceClient = _LicenceRecord.LicenceClientList.GetItemByMunicipalCode(MunicipalCode.ToString)
        If oLicenceClient Is Nothing Then
          Return False
        Else
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByPosition(SubFeaturePosition)
          If oLicenceFeature Is Nothing Then
            Return False
          Else
            Return oLicenceFeature.IsNowEnabled
          End If
        End If
      End If
    Else
      Return _CheckerList.IsSubFeatureLicensed(MunicipalCode, SubFeaturePosition)
    End If
  End Function

  ''' <summary>
  ''' The position-based form of the any-client check, run over SubFeatureList.
  ''' </summary>
  Public Function IsSubFeatureLicensed(ByVal SubFeaturePosition As Integer) As Boolean
    If _CheckerList Is Nothing Then
      If Not _LicenceRecord Is Nothing Then
        For Each oLicenceClient As LicenceClient In _LicenceRecord.LicenceClientList
          Dim oLicenceFeature As LicenceFeature = oLicenceClient.SubFeatureList.GetItemByPosition(SubFeaturePosition)
          If Not oLicenceFeature Is Nothing Then
            If oLicenceFeature.IsNowEnabled Then Return True
          End If
        Next
      End If
      Return False
    Else
      Return _CheckerList.IsSubFeatureLicensed(SubFeaturePosition)
    End If
  End Function

  ''' <summary>
  ''' With a checker list this reports the list's State, so a multi-record load reports its state
  ''' through the list.
  ''' </summary>
  Public ReadOnly Property State() As eLicenceRecordState
    Get
      If _CheckerList Is Nothing Then
        Return _LicenceRecordState
      Else
        Return _CheckerList.State
      End If
    End Get
  End Property

  ''' <summary>
  ''' Maps State to a user message and returns an empty string for CorrectlyLoaded. Chr(160), a
  ''' non-breaking space, keeps the "!" on the same line as the last word. The enum aliases have the
  ''' same values as their targets, so they reach the same Case branches.
  ''' </summary>
  Public Function GetStateErrorMessage() As String
    Select Case State
      Case eLicenceRecordState.RecordIsEmpty
        Return "Licenční záznam je prázdný" & CStr(Chr(160)) & "!"
      Case eLicenceRecordState.EncryptionError
        Return "Licenční záznam není platný" & CStr(Chr(160)) & "!"
      Case eLicenceRecordState.SignatureError
        Return "Chybný certifikát licenčního záznamu" & CStr(Chr(160)) & "!"
      Case eLicenceRecordState.DeserializationError
        Return "Chybná struktura licenčního záznamu" & CStr(Chr(160)) & "!"
      Case Else
        Return ""
    End Select
  End Function

  ''' <summary>
  ''' Merges the licensed lists of every client into one list of the requested Type, keeping each
  ''' code once. Find returns -1 when the code is absent, so the first client that has a code
  ''' supplies its description and position. Example: client 1 has X and Y, client 2 has Y and Z,
  ''' and the result is X, Y, Z. Each added entry is a new LicenceFeature with Enabled set to True,
  ''' so changing the result does not change the clients' lists.
  ''' </summary>
  Private Function GetLicensedFeaturesForAllSubjects(ByVal Type As LicenceFeatureList.TypeOfContent) As LicenceFeatureList
    If _LicenceRecord Is Nothing Then
      Return Nothing
    Else
      Dim oReturn As New LicenceFeatureList With {.Type = Type}
      Dim oLicencedFeatureList As LicenceFeatureList = Nothing

      For Each oLicenceClient As LicenceClient In _LicenceRecord.LicenceClientList
        If Type = LicenceFeatureList.TypeOfContent.Features Then
          oLicencedFeatureList = oLicenceClient.GetLicensedFeatures()
        ElseIf Type = LicenceFeatureList.TypeOfContent.SubFeatures Then
          oLicencedFeatureList = oLicenceClient.GetLicensedSubFeatures()
        End If

        If Not oLicencedFeatureList Is Nothing Then
          For Each oLicencedFeature As LicenceFeature In oLicencedFeatureList
            If oReturn.Find("Code", oLicencedFeature.Code) = -1 Then
              Dim oLicenceFeature As New LicenceFeature(oLicencedFeature.Code, oLicencedFeature.Description, oLicencedFeature.OrdinalPosition) With {.Enabled = True}
              oReturn.Add(oLicenceFeature)
            End If
          Next
        End If
      Next

      Return oReturn
    End If
  End Function

#Region " DB Persistence "
  ''' <summary>
  ''' Set only by LoadFromDBFull after it loads a single record successfully; it names the stored
  ''' key that record came from.
  ''' </summary>
  Private _DbKeyName As String
  Private Const DEFAULT_LICENSE_RECORD_NAME As String = "fenix"
  Private Const KEY_PRIMARY_LICENCE_CLIENT As String = "SAU_PrimaryLicenceClient"

  Public Property DbKeyName() As String
    Get
      Return _DbKeyName
    End Get
    Set(ByVal Value As String)
      _DbKeyName = Value
    End Set
  End Property

#End Region

  Public Sub New()
    SetDefaultValues()
  End Sub

  ''' <summary>
  ''' Decrypts with the given ICO only and does not fall back to the ICOs stored in the database.
  ''' </summary>
  Public Sub New(ByVal EncryptedLicenceRecord As String, ByVal ICO As String)
    Init(EncryptedLicenceRecord, ICO)
  End Sub

  ''' <summary>
  ''' Goes through LoadLicenceRecord, so the stored primary ICO is tried first and then every ICO
  ''' from the database.
  ''' </summary>
  Public Sub New(ByVal EncryptedLicenceRecord As String)
    SetDefaultValues()
    _EncryptedLicenceRecord = EncryptedLicenceRecord
    LoadLicenceRecord(EncryptedLicenceRecord)
  End Sub

  ''' <summary>
  ''' Resets the state before reading, so a failed read leaves the error state from this attempt
  ''' rather than an earlier one.
  ''' </summary>
  Private Sub Init(ByVal EncryptedLicenceRecord As String, ByVal ICO As String)
    _LicenceRecordState = eLicenceRecordState.RecordIsEmpty
    _EncryptedLicenceRecord = EncryptedLicenceRecord
    _ICO = ICO
    ReadLicenceRecord()
  End Sub

  ''' <summary>
  ''' Tries each ICO in order and stops at the first one that gives CorrectlyLoaded. If none works,
  ''' the instance is reset, so State reads RecordIsEmpty rather than the last attempt's error. A
  ''' Nothing array throws on ICO.Length, and LoadLicenceRecord's Catch turns that into
  ''' EncryptionError.
  ''' </summary>
  Private Function NonSpecificInit(ByVal EncryptedLicenceRecord As String, ByVal ICO() As String) As Boolean
    Dim bReturn As Boolean = False
    For I As Integer = 0 To ICO.Length - 1
      Init(EncryptedLicenceRecord, ICO(I))
      If _LicenceRecordState = eLicenceRecordState.CorrectlyLoaded Then
        bReturn = True
        Exit For
      End If
    Next
    If Not bReturn Then SetDefaultValues()
    Return bReturn
  End Function

#Region " Licence Record reading "
  ''' <summary>
  ''' Runs three stages in order, each setting its own error state: decrypt, verify the signature on
  ''' the decrypted XML, then deserialize. An empty decrypted string counts as a decryption failure.
  ''' The fields that depend on the record are filled only when all three stages pass.
  ''' </summary>
  Private Sub ReadLicenceRecord()
    Dim oLicenceSecurity As New LicenceSecurity
    Dim DecryptedLicenceRecord As String = oLicenceSecurity.DecryptXmlLicenceRecord(_EncryptedLicenceRecord, _ICO)

    If DecryptedLicenceRecord = String.Empty Then
      _LicenceRecordState = eLicenceRecordState.EncryptionError
    Else
      If Not oLicenceSecurity.VerifyXmlSignature(DecryptedLicenceRecord) Then
        _LicenceRecordState = eLicenceRecordState.SignatureError
      Else
        Dim oLicenseRecord As LicenceRecord = LicenceXmlArea.LicenceXmlFactory.DeserializeLicenceRecord(DecryptedLicenceRecord)
        If oLicenseRecord Is Nothing Then
          _LicenceRecordState = eLicenceRecordState.DeserializationError
        Else
          _LicenceRecord = oLicenseRecord
          _GUID = oLicenseRecord.GUID
          _CustomerID = oLicenseRecord.CustomerId

          _LicenceRecordState = eLicenceRecordState.CorrectlyLoaded
        End If
      End If
    End If
  End Sub
#End Region

#Region " Licence Record loading LOGIC "
  ''' <summary>
  ''' With a KeyName, loads that stored record directly. Without one, it uses the only stored key if
  ''' there is exactly one; with zero keys it continues with an empty key name. With more keys it
  ''' builds a LicenceCheckerList, and if that list remains, this instance delegates to it and
  ''' returns True when the list has any entries.
  ''' </summary>
  Public Function LoadFromDBFull(Optional ByVal KeyName As String = "") As Boolean
    SetDefaultValues()
    Dim EncryptedLicence As String = String.Empty
    Try
      Dim LicensePersistor As New LicenceRecordPersistor
      Dim Success As Boolean = False

      If KeyName = "" Then
        Dim KeyNames() As String = LicensePersistor.GetSavedLicenceRecordKeyNames
        Dim iKeyCount As Integer = 0
        If Not KeyNames Is Nothing Then iKeyCount = KeyNames.Length
        ' Zero stored keys still count as success, so LoadRecord is then called with an empty key
        ' name.
        If iKeyCount = 0 Then
          Success = True
        ElseIf iKeyCount = 1 Then
          Success = True
          KeyName = KeyNames(0)
        End If

        If Not Success Then
          _CheckerList = New LicenceCheckerList(True)
          If _CheckerList.Count = 0 Then
            Success = True
          ElseIf _CheckerList.Count = 1 Then
            Success = True
            KeyName = _CheckerList(0).DbKeyName
          Else
            ' Items that failed to load are dropped only if at least one item loaded correctly; if
            ' all failed, every item is kept, so the delegated State shows a failure.
            Dim bCorrectlyLoaded As Boolean = False
            For Each oCheckerItem As LicenceChecker In _CheckerList
              If oCheckerItem.State = eLicenceRecordState.CorrectlyLoaded Then
                bCorrectlyLoaded = True
                Exit For
              End If
            Next

            If bCorrectlyLoaded Then
              For Each oCheckerItem As LicenceChecker In _CheckerList
                If oCheckerItem.State <> eLicenceRecordState.CorrectlyLoaded Then
                  _CheckerList.Remove(oCheckerItem)
                End If
              Next
              If _CheckerList.Count = 1 Then Success = True
            End If
          End If
        End If
      Else
        Success = True
      End If

      If Success Then
        ' Cleared before the single-record load so that queries are answered from the local record
        ' and not the list built above.
        _CheckerList = Nothing
        EncryptedLicence = LicensePersistor.LoadRecord(KeyName)
        If EncryptedLicence = String.Empty Then
          Return False
        Else
          If LoadLicenceRecord(EncryptedLicence) Then
            DbKeyName = KeyName
            Return True
          Else
            Return False
          End If
        End If
      Else
        If _CheckerList Is Nothing Then
          Return False
        Else
          Return (_CheckerList.Count > 0)
        End If
      End If

    Catch ex As Exception
      ' Any exception, including one from the database, is reported as EncryptionError.
      _LicenceRecordState = eLicenceRecordState.EncryptionError
      Return False
    Finally
      ' Runs on every exit path, including the early Return statements, so the database object
      ' pool is always released.
      SpojeniDb.ReleaseObjectPool()
    End Try
  End Function

  ''' <summary>
  ''' Returns False and resets the instance for a blank or whitespace-only input. It first tries the
  ''' primary client ICO stored in the database. If that is empty or fails, it tries every ICO from
  ''' the database, and the ICO that works is saved as the new primary so that the next load
  ''' succeeds on the first try. Example: stored primary "A" fails, the list holds "A" and "B", "B"
  ''' loads, and "B" is saved.
  ''' </summary>
  Private Function LoadLicenceRecord(ByVal EncryptedLicenceRecord As String) As Boolean
    Try
      If Trim(EncryptedLicenceRecord) = "" Then
        SetDefaultValues()
        Return False
      End If

      Dim bNonSpecificLoad As Boolean = False
      Dim oPersistor As New LicenceRecordPersistor
      Dim sPrimaryLicenceClientICO As String = oPersistor.GetPrimaryLicenceClientICO()
      If sPrimaryLicenceClientICO = "" Then
        bNonSpecificLoad = True
      Else
        Init(EncryptedLicenceRecord, sPrimaryLicenceClientICO)
        If _LicenceRecordState <> eLicenceRecordState.CorrectlyLoaded Then bNonSpecificLoad = True
      End If

      If bNonSpecificLoad Then
        Dim aICoList() As String = oPersistor.GetListICOfromDB()
        If NonSpecificInit(EncryptedLicenceRecord, aICoList) Then
          If _LicenceRecordState = eLicenceRecordState.CorrectlyLoaded Then
            oPersistor.SavePrimaryLicenceClientICO(_ICO)
          End If
        End If
      End If

      If _LicenceRecordState = eLicenceRecordState.CorrectlyLoaded Then
        Return True
      Else
        Return False
      End If

    Catch ex As Exception
      _LicenceRecordState = eLicenceRecordState.EncryptionError
      Return False
    End Try
  End Function
#End Region

  ''' <summary>
  ''' The aliases share their targets' values, so Valid equals CorrectlyLoaded and None equals
  ''' RecordIsEmpty. RecordIsEmpty is 0, so an uninitialized field of this type reads as empty.
  ''' </summary>
  Public Enum eLicenceRecordState
    RecordIsEmpty
    EncryptionError
    SignatureError
    DeserializationError
    CorrectlyLoaded
    'names the IDM client (007) uses
    Valid = CorrectlyLoaded
    kLicenceValid = CorrectlyLoaded
    None = RecordIsEmpty
    kLicenceEmpty = RecordIsEmpty
    NotLoaded = RecordIsEmpty
  End Enum

End Class

End Namespace
