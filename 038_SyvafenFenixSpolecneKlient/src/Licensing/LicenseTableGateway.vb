' Maps one row of the sau_license table, identified by license_name, to an object holding its id
' and value, using OleDb commands created through connector.Database. Name must be set first,
' because Fill, Save and Delete all query by name. Fill copies the stored id and value, Save looks
' the name up and then either inserts a row with a fresh id or updates the value of the row it
' found, and Delete removes the rows with that name.
Imports Syvafen.Fenix.SpolecneKlient.Data
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.Routines

Namespace Licensing
' Summary:
'     Table gateway for licenses stored in table sau_license.

Public Class LicenseTableGateway

    ' Constants
    Private Const _idColumnName As String = "license_id"

    Private Const _valueColumnName As String = "license_value"

    ' Fields
    Private _id As Integer = -1

    ''' <summary>
    ''' Starts empty, which is the case checkIfNameIsBlankThenThrow guards against, because the
    ''' setter itself refuses null and empty names.
    ''' </summary>
    Private _name As String = String.Empty

    Private _value As String = String.Empty

    ' Properties
    Public ReadOnly Property Id() As Integer
        Get
            ' Stays -1 until Fill finds a row or insert writes one; updating an existing row
            ' through Save does not change it.
            Return _id
        End Get
    End Property

    ' The license key name
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            If String.IsNullOrEmpty(Value) Then
                Throw New ArgumentNullException("value")
            End If
            _name = Value
        End Set
    End Property

    ' The license key value
    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal Value As String)
            _value = Value
        End Set
    End Property

    ' Summary:
    ' Fills gateway from database.
    Public Sub Fill()

        checkIfNameIsBlankThenThrow()

        Using firstRow As FirstRow = selectLicenseDataByName(Name)
            With firstRow
                ' With no matching row, the id and value keep their previous values, which are -1
                ' and empty on a fresh gateway.
                If Not .IsEmpty Then
                    _id = .RowValue(_idColumnName).ToInt32()
                    _value = .RowValue(_valueColumnName).ToString()
                End If
            End With
        End Using

    End Sub

    ' Summary:
    ' Saves the gateway to database.
    Public Sub Save()

        checkIfNameIsBlankThenThrow()

        Using firstRow As FirstRow = selectLicenseDataByName(Name)
            ' The name is the lookup key: the id of the row found decides which row is updated,
            ' and the stored name itself is never changed.
            If firstRow.IsEmpty Then
                insert()
            Else
                update(firstRow.RowValue(_idColumnName).ToInt32())
            End If
        End Using

    End Sub

    ' Private Methods

    Private Sub insert()

        ' The id is chosen before the insert, and _id is set only after the command has executed,
        ' so a failed insert leaves it unchanged.
        Dim newId As Integer = connector.Database.SelectNewId("sau_license", _idColumnName)

        Dim sqlCommand As String = "INSERT INTO sau_license (license_id, license_name, license_value) VALUES (?, ?, ?)"

        Using command As OleDbCommand = connector.Database.CreateCommand(sqlCommand)
            Dim parameters As OleDbParameterCollection = command.Parameters
            ' OleDb binds the ? placeholders by position, not by parameter name, so the parameters
            ' must be added in the id, name, value order of the column list.
            parameters.Add(createIdParameter(newId))
            parameters.Add(createNameParameter(Name))
            parameters.Add(createValueParameter(Value))
            connector.Database.ExecuteNonQuery(command)
        End Using

        _id = newId

    End Sub

    Private Sub update(ByVal licenseId As Integer)

        Dim sql As String = "UPDATE sau_license SET license_value = ? WHERE license_id = ?"
        Using command As OleDbCommand = connector.Database.CreateCommand(sql)
            Dim parameters As OleDbParameterCollection = command.Parameters
            ' Value comes first and id second, matching the order of the two placeholders in the
            ' statement.
            parameters.Add(createValueParameter(Value))
            parameters.Add(createIdParameter(licenseId))
            connector.Database.ExecuteNonQuery(command)
        End Using

    End Sub

    Private Function selectLicenseDataByName(ByVal name As String) As FirstRow

        Dim sql As String = "SELECT * FROM sau_license WHERE license_name = ?"

        Using command As OleDbCommand = connector.Database.CreateCommand(sql)
            command.Parameters.Add(createNameParameter(name))
            ' The command is disposed when the Using block ends, after ExecuteRow has returned;
            ' the returned FirstRow is disposed by the callers' Using blocks.
            selectLicenseDataByName = connector.Database.ExecuteRow(command)
        End Using

    End Function

    Public Sub Delete()

        With connector.Database
            ' Every row with this name is removed.
            Using command As OleDbCommand = .CreateCommand("DELETE FROM sau_license WHERE license_name = ?")
                command.Parameters.Add(createNameParameter(Name))
                .ExecuteNonQuery(command)
            End Using
        End With

    End Sub

    Private Function createNameParameter(ByVal nameValue As String) As OleDbParameter
        ' Names are sent as VarChar of size 50 and values as VarChar of size 200.
        Return New OleDbParameter("license_name", OleDbType.VarChar, 50) With {.Value = nameValue}
    End Function

    Private Function createValueParameter(ByVal licenseValue As String) As OleDbParameter
        Return New OleDbParameter(_valueColumnName, OleDbType.VarChar, 200) With {.Value = licenseValue}
    End Function

    Private Function createIdParameter(ByVal idValue As Integer) As OleDbParameter
        Return New OleDbParameter(_idColumnName, OleDbType.Integer) With {.Value = idValue}
    End Function

    Private Sub checkIfNameIsBlankThenThrow()
        ' Throws InvalidOperationException naming the Name property when StringRoutines.IsBlank
        ' reports it blank, before any database work starts.
        If StringRoutines.IsBlank(Name) Then
            Throw New InvalidOperationException(String.Format( _
                "Property ""{0}"" není nastavena.", "Name" _
            ))
        End If
    End Sub

End Class
End Namespace
