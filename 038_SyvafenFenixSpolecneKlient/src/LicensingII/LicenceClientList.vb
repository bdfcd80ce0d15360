' Holds the clients of one licence record as a bindable list and gives each item a Counter that
' stays unique within the list. A new item's Counter is one more than the largest Counter among
' the other items. The counter is assigned whenever an item is added, inserted or replaced.
' Searching is enabled: Find resolves a property by name and compares its value with the key using
' Equals. GetItemByICO and GetItemByMunicipalCode build on Find, and GetPrimaryRecord returns the
' first client flagged as primary.
Imports System.ComponentModel
Imports System.Reflection

Namespace LicensingII


    '''<summary>
    ''' Pohled. Seznam objektů
    '''</summary>
    Public Class LicenceClientList
        Inherits BindingList(Of LicenceClient)

        Private Const ICO_FORMAT As String = "00000000"

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides Function AddNewCore() As Object
            Dim new1 As Object = MyBase.AddNewCore

            ' BindingList's AddNew path also goes through InsertItem. Because the recomputation
            ' excludes the item itself, the second pass assigns the same number.
            If TypeOf new1 Is LicenceClient Then Me.SetUniqueCounterToNewItem(new1)
            Return new1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As LicenceClient)
            MyBase.InsertItem(index, item)
            ' Runs after the base insert, so the item is already in the list and is skipped while
            ' finding the maximum. For example, existing counters 1, 4 and 2 give the new item 5.
            Me.SetUniqueCounterToNewItem(item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As LicenceClient)
            MyBase.SetItem(index, item)
            Me.SetUniqueCounterToNewItem(item)
        End Sub

        Protected Overrides ReadOnly Property SupportsSearchingCore() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function FindCore(prop As PropertyDescriptor, key As Object) As Integer
            Dim i As Integer
            Dim pinfo As PropertyInfo = GetType(LicenceClient).GetProperty(prop.Name)
            Dim item As LicenceClient

            ' A Nothing key never matches and returns -1. Otherwise the scan returns the first
            ' index whose property value equals the key.
            If key IsNot Nothing Then
                For i = 0 To Me.Count - 1
                    item = Items.Item(i)
                    If Me.MatchFindValues(prop.Name, pinfo.GetValue(item, Nothing), key) Then _
                    Return i
                Next
            End If
            Return -1
        End Function

        Private Function MatchFindValues(propertyName As String, propertyValue As Object, key As Object) As Boolean
            ' The value's own Equals decides the match, so the key must have the property's type:
            ' a string key never equals an Integer property value.
            Return propertyValue.Equals(key)
        End Function

        Public Function Find(propertyName As String, key As Object) As Integer
            ' Looks up the property name case-insensitively. An unknown name returns -1 instead of
            ' throwing.
            Dim pd As PropertyDescriptor = TypeDescriptor.GetProperties(GetType(LicenceClient)).Find(propertyName, True)

            If pd Is Nothing Then
                Return -1
            Else
                Return Me.FindCore(pd, key)
            End If
        End Function

        Public Shared Function GetNewEmptyLicenceClientList() As LicenceClientList
            Return New LicenceClientList
        End Function

        ''' <summary>
        ''' Nastavení unikátního čísla pro nově přidanou položku.
        ''' </summary>
        Private Sub SetUniqueCounterToNewItem(NewItem As LicenceClient)
            Dim lastCount As Integer = 0

            For Each lclnt As LicenceClient In Me
                If Not lclnt Is NewItem Then
                    If lclnt.Counter > lastCount Then lastCount = lclnt.Counter
                End If
            Next
            NewItem.Counter = lastCount + 1
        End Sub

        ''' <summary>
        ''' Navrací Primární záznam klienta. 
        ''' </summary>
        Public Function GetPrimaryRecord() As LicenceClient
            ' Returns the first client with PrimaryRecord set, or Nothing if none is flagged.
            For Each lc As LicenceClient In Me
                If lc.PrimaryRecord Then Return lc
            Next
            Return Nothing
        End Function

        Public Function GetItemByICO(ICO As String) As LicenceClient
            Dim itemIndex As Integer

            ' Normalises the input to the eight-digit zero-padded form that the
            ' LicenceClient.IcoCode setter stores. For example, "123" becomes "00000123", and
            ' non-numeric text becomes "00000000".
            ICO = CInt(Val(ICO)).ToString(ICO_FORMAT)
            itemIndex = Me.Find("IcoCode", ICO)

            If itemIndex = -1 Then
                Return Nothing
            Else
                Return Me(itemIndex)
            End If
        End Function

        Public Function GetItemByMunicipalCode(MunicipalCode As String) As LicenceClient
            Dim itemIndex As Integer

            ' Unlike the ICO lookup, the municipal code is matched exactly as given, with no
            ' normalisation.
            itemIndex = Me.Find("MunicipalCode", MunicipalCode)

            If itemIndex = -1 Then
                Return Nothing
            Else
                Return Me(itemIndex)
            End If
        End Function

    End Class
End Namespace
