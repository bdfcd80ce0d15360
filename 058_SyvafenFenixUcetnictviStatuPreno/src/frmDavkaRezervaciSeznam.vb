' Shows the reservation batches of a chosen year and, for the selected batch, its XML message and
' its reservations, with a detail dialog for any one reservation. The constructor fills the year
' list and Load fills the batch grid. Changing the year refills the batch grid, and moving the
' batch selection reloads the item grid using the id in the first cell. Each grid gets its column
' layout only once, because the setup turns off the row headers that it uses as its flag.
Imports Syvafen.Fenix.Risre.Bussines

Public Class frmDavkaRezervaciSeznam

 Public Sub New()
  InitializeComponent()
  Me.cboRok.DataSource = DavkaRezervaciFxList.DejRokyDavek
 End Sub

 Private Sub frmDavkaRezervaciSeznam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  ZobrazSeznamDavek()
 End Sub

 Private Sub cboRok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
  ' Skips the fill while the grid is not yet shown, for example when the year list is bound in the
  ' constructor. Load then does the first fill.
  If dgvDavkyRezervaci.Visible Then
   ZobrazSeznamDavek()
  End If
 End Sub

 Private Sub dgvDavkyRezervaci_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDavkyRezervaci.SelectionChanged
  If dgvDavkyRezervaci.CurrentRow IsNot Nothing Then
   ' Column 0 is bound to IdDavkaRezervaciFx, so the first cell holds the batch id.
   ZobrazPolozkyDavky(CType(dgvDavkyRezervaci.CurrentRow.Cells(0).Value, Integer))
  Else
   ' With no current row, id 0 clears the item grid and the XML box.
   ZobrazPolozkyDavky(0)
  End If
 End Sub

#Region "DavkaRezervaciFx - List"

 Private Sub ZobrazSeznamDavek()
  With Me.dgvDavkyRezervaci
   ' The selected year must convert to Short.
   .DataSource = DavkaRezervaciFxList.DejSeznamDavek(CType(cboRok.SelectedItem, Short))
   ' Visible row headers mark a grid whose columns are not yet defined, so this block runs on the
   ' first fill only.
   If .RowHeadersVisible Then
    .AutoGenerateColumns = False
    .RowHeadersVisible = False
    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

    .Columns.Clear()
    UiTools.PridejSloupec(Me.dgvDavkyRezervaci, "Id", "IdDavkaRezervaciFx", 30, DataGridViewContentAlignment.MiddleCenter, True)
    UiTools.PridejSloupec(Me.dgvDavkyRezervaci, "Typ", "TypDavky", 80, DataGridViewContentAlignment.MiddleCenter, True)
    UiTools.PridejSloupec(Me.dgvDavkyRezervaci, "Vytvořeno", "Vytvoreno", 100, DataGridViewContentAlignment.MiddleCenter, True)
    UiTools.PridejSloupec(Me.dgvDavkyRezervaci, "Vytvořil", "Vytvoril", 100, DataGridViewContentAlignment.MiddleCenter, True)
    UiTools.PridejSloupec(Me.dgvDavkyRezervaci, "XmlZprava", "XmlZprava", 100, DataGridViewContentAlignment.MiddleLeft, True)

    ' Widths are measured over all rows only after the columns exist.
    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
   End If
  End With
 End Sub

 Private Sub ZobrazPolozkyDavky(ByVal IdDavka As Integer)
  ' Any id of zero or less clears the items instead of loading a batch.
  If IdDavka > 0 Then
   Dim davka As New DavkaRezervaciFx(IdDavka)
   txtXml.Text = davka.XmlZprava
   With Me.dgvPolozkyDavky
    .DataSource = davka.DejSeznamRezervaci()
    If .RowHeadersVisible Then
     .AutoGenerateColumns = False
     .RowHeadersVisible = False
     .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

     .Columns.Clear()
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "Id", "IdRezervace", 30, DataGridViewContentAlignment.MiddleCenter, True)
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "Číslo", "CisloEkis", 80, DataGridViewContentAlignment.MiddleCenter, True)
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "StavEKIS", "StavEkis", 100, DataGridViewContentAlignment.MiddleCenter, True)
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "StavRis", "StavRis", 100, DataGridViewContentAlignment.MiddleCenter, True)
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "Pořízeno", "PorizenoDatum", 100, DataGridViewContentAlignment.MiddleCenter, True)
     UiTools.PridejSloupec(Me.dgvPolozkyDavky, "Popis", "Popis", 100, DataGridViewContentAlignment.MiddleLeft, True)

     .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
    End If
   End With
  Else
   dgvPolozkyDavky.DataSource = Nothing
   txtXml.Text = ""
  End If

 End Sub

 Private Sub btnRezervaceDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezervaceDetail.Click
  If dgvPolozkyDavky.CurrentRow IsNot Nothing Then
   ' Column 0 of the item grid is bound to IdRezervace.
   Dim obj As RezervaceFx = New RezervaceFx(CType(dgvPolozkyDavky.CurrentRow.Cells(0).Value, Integer))
   If obj IsNot Nothing Then
    Using frmObj As New frmRezervaceDetail(obj)
     frmObj.ShowDialog()
    End Using
   End If
  End If
 End Sub

 Private Sub dgvPolozkyDavky_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPolozkyDavky.DoubleClick
  ' A double-click opens the same detail dialog as the button.
  btnRezervaceDetail_Click(sender, e)
 End Sub

#End Region
End Class
