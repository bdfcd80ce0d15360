' Holds Feature objects in a Visual Basic Collection keyed by each feature's Code, so adding a
' second feature with the same code throws. Features enter either directly through Add or through
' the factory methods, which build the Feature and can mark it as a reserved placeholder. ToData
' copies the features into a DataTable in insertion order. SortByDescription sorts through that
' table and maps the rows back to features by Code, and ToString uses the sorted result to list
' the descriptions of non-reserved features. SelectFlagged builds a new collection filtered by bit
' flags.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Data

Namespace Licensing

    Public Class FeatureCollection
        Implements IEnumerable

        ''' <summary>
        ''' Placeholder description given to reserved features; ToString skips reserved features, so
        ''' this text never appears in that list.
        ''' </summary>
        Private Const reservedFeatureDescription As String = "<rezervováno>"

        ''' <summary>
        ''' Backing store whose keys are feature codes; integer indexes into it are one-based, as in
        ''' any Visual Basic Collection.
        ''' </summary>
        Private mCol As New Collection()

        Public Function AddNewReservedItem( _
             ByVal code As String, _
             ByVal ordinalPosition As Integer _
            ) As Feature

            ' The Integer position widens to the Long parameter of AddNewItem, and IsReserved is
            ' set after the feature is already in the collection.
            Dim feature As Feature = addNewItem(code, _
                reservedFeatureDescription, ordinalPosition)
            feature.IsReserved = True

            Return feature

        End Function 'AddNewReservedItem 

        Public Function AddNewItem( _
            ByVal code As String, _
            ByVal description As String, _
            ByVal ordinalPosition As Long _
           ) As Feature

            ' create a new object
            Dim objNewMember As New Feature

            ' set the properties passed into the method
            objNewMember.Code = code
            objNewMember.Description = description
            ' CInt throws OverflowException for a position outside the Int32 range, and ToData
            ' later stores the position in an Int16 column.
            objNewMember.OrdinalPosition = CInt(ordinalPosition)
            ' The code becomes the key, so a duplicate code throws and the new feature is not
            ' added.
            mCol.Add(objNewMember, objNewMember.Code)

            ' return the object created
            AddNewItem = objNewMember
            objNewMember = Nothing

        End Function 'AddNewItem

        Public Sub Add(ByVal item As Feature)

            mCol.Add(item, item.Code)

        End Sub

        ' The code of a Feature object
        Default Public ReadOnly Property Item(ByVal indexOrKey As Object) As Feature
            Get
                ' A String argument is looked up as a code key and a numeric one as a one-based
                ' position; an unknown key or an out-of-range index throws rather than returning
                ' Nothing.
                Return CType(mCol(indexOrKey), Feature)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Count = mCol.Count()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            GetEnumerator = mCol.GetEnumerator()
        End Function

        Public Sub Remove(ByVal indexOrKey As String)
            mCol.Remove(indexOrKey)
        End Sub

        Public Overrides Function ToString() As String

            Dim features As StringBuilder = New StringBuilder
            ' Each call sorts through a freshly built DataTable, so the order reflects the items
            ' currently in the collection.
            For Each feature As Feature In Me.SortByDescription()
                If Not feature.IsReserved Then
                    ' A separator is written only after something has been appended, so visible
                    ' features Alpha and Beta give Alpha, CRLF, Beta, and an empty collection
                    ' gives an empty string.
                    If features.ToString() <> "" Then features.Append(vbCrLf)
                    features.Append(feature.Description)
                End If
            Next
            Return features.ToString()

        End Function

        Public Function ToData() As DataTable

            ToData = createData()
            ' Rows follow the collection's insertion order, not the ordinal positions.
            For Each feature As Feature In Me
                ToData.Rows.Add(New Object() _
                    {feature.Code, feature.Description, feature.OrdinalPosition})
                feature = Nothing
            Next

        End Function

        Private Shared Function createData() As DataTable

            Dim featureDataTable As New DataTable("features")
            featureDataTable.Columns.Add("Code", GetType(String))
            featureDataTable.Columns.Add("Description", GetType(String))
            featureDataTable.Columns.Add("OrdinalPosition", GetType(Int16))

            Return featureDataTable

        End Function 'createData

        Public Function SelectFlagged( _
            ByVal flags As Long _
            ) As FeatureCollection

            ' Create new FeatureCollection
            Dim features As New FeatureCollection()

            ' Loop over all Features in this collection. 
            Dim feature As Feature
            ' A feature is kept when every bit of its Flag is also set in flags: Flag 6 with flags
            ' 7 gives 6 And 7 = 6, so it is kept; with flags 5 it gives 4, so it is dropped; a
            ' Flag of 0 always matches.
            For Each feature In Me
                ' Check if feature is flagged by the given flags.
                If (feature.Flag And flags) = feature.Flag Then
                    ' Add flagged feature.
                    features.Add(feature)
                End If
            Next

            Return features

        End Function 'SelectFlagged

        Public Function SortByDescription() As FeatureCollection

            Dim featureData As DataRow()
            Dim i As Integer
            Dim features As FeatureCollection = New FeatureCollection()

            ' SELECT ALL
            featureData = ToData().Select("True", "Description")

            ' Select with the filter "True" returns every row ordered by Description ascending,
            ' and each row's Code then fetches the feature from this collection by key.
            For i = 0 To featureData.Length - 1
                features.Add(Item(featureData(i)("Code")))
            Next i

            Return features

        End Function 'SortByDescription 

    End Class

End Namespace
