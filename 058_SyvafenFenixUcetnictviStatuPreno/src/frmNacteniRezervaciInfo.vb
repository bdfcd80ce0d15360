''' <summary>
''' Result of one reservation refreshed from RISRE: its EKIS number, RIS identifier and outcome text.
''' </summary>
Public Class InfoNacteniRezervace

    Public Sub New(ByVal CisloEkis As String, ByVal IdentifikatorRis As String, ByVal Vysledek As String)
        Me.CisloEkis = CisloEkis
        Me.IdentifikatorRis = IdentifikatorRis
        Me.Vysledek = Vysledek
    End Sub

    Public ReadOnly Property CisloEkis As String
    Public ReadOnly Property IdentifikatorRis As String
    Public ReadOnly Property Vysledek As String

End Class

''' <summary>
''' Lists the results of refreshing the selected reservations from RISRE.
''' </summary>
Public Class frmNacteniRezervaciInfo
    Inherits Form

    Private dgvVysledky As New DataGridView

    Public Sub New(ByVal vysledky As List(Of InfoNacteniRezervace))
        Me.Text = "Výsledek načtení rezervací z RISRE"
        Me.Size = New Size(800, 400)
        Me.StartPosition = FormStartPosition.CenterParent
        With dgvVysledky
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .DataSource = vysledky
        End With
        Me.Controls.Add(dgvVysledky)
    End Sub

End Class
