' Shows every zone of every stored controller in a grid with a checkbox column. The user can tick
' zones one at a time or in bulk across the highlighted rows, and the ticked zones are exposed
' through SelectedZones. After each change, the form title shows the ticked count against the
' total, recomputed from the Zone objects.
Option Compare Text


Public Class ZoneSelector

  Private _db As DataContext = DataContextFactory.GetDataContext()
  Private _settings As New Settings()
  Private _zones As New List(Of Zone)
  Private _curControllerId As Integer
  Private _curZoneNumber As Integer

  Public Sub New(ByVal currentControllerId As Integer, ByVal currentZoneNumber As Integer)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _curControllerId = currentControllerId
    _curZoneNumber = currentZoneNumber
  End Sub

  ''' <summary>
  ''' Headers for columns 1 to 4 come from the configurable level names. Column 0 is the tick column
  ''' that SelectRows and the click handler write to.
  ''' </summary>
  Private Sub ZoneSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    dgvZones.AutoGenerateColumns = False
    With dgvZones
      .Columns(1).HeaderCell.Value = _settings.Item(SettingsKeys.Level1Name)
      .Columns(2).HeaderCell.Value = _settings.Item(SettingsKeys.Level2Name)
      .Columns(3).HeaderCell.Value = _settings.Item(SettingsKeys.Level3Name)
      .Columns(4).HeaderCell.Value = _settings.Item(SettingsKeys.Level4Name)
    End With

    ' Get list of all zones in db
    For Each controller In (From c In _db.Controllers Order By c.City, c.Building, c.Floor, c.Section)
      ' A Qt100 has 1 zone, a Qt300 3 and a Qt600 6.
      Dim zoneCount As Integer = Utils.ControllerTypeToCount(controller.Type)
      ' ZoneNumber is zero-based while the label is one-based: a controller with a count of 3
      ' yields ZoneNumber 0, 1 and 2, labelled Zone 1 to Zone 3. A count of zero or less adds no
      ' rows.
      For i = 1 To zoneCount
        _zones.Add(New Zone With {
                   .ControllerId = controller.Id,
                   .ZoneNumber = i - 1,
                   .City = controller.City,
                   .Building = controller.Building,
                   .Floor = controller.Floor,
                   .Section = controller.Section,
                   .Zone = "Zone " & i.ToString()
                   })
      Next

    Next

    dgvZones.DataSource = New SortableBindingList(Of Zone)(_zones)
    Me.Text = String.Format("Zone Selector (0/{0})", _zones.Count)
  End Sub

  Private Sub dgvZones_SelectionChanged(sender As Object, e As EventArgs) Handles dgvZones.SelectionChanged
    Dim hasSelectedRows As Boolean = dgvZones.SelectedRows.Count > 0
    btnSelect.Enabled = hasSelectedRows
    btnUnselect.Enabled = hasSelectedRows
  End Sub

  Private Sub btnUnselect_Click(sender As Object, e As EventArgs) Handles btnUnselect.Click
    SelectRows(False)
  End Sub

  Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
    SelectRows(True)
  End Sub

  Private Sub SelectRows(ByVal selected As Boolean)

    ' Only highlighted rows change. The count is then recomputed from the Zone objects, not from
    ' the grid cells.
    For Each row As DataGridViewRow In dgvZones.SelectedRows
      row.Cells(0).Value = selected
    Next

    UpdateSelectedCount()

  End Sub

  Private Sub dgvZones_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvZones.CellContentClick
    ' A checkbox click leaves the new value pending in edit mode. Committing it first lets
    ' UpdateSelectedCount see the change.
    If e.ColumnIndex = 0 Then
      dgvZones.CommitEdit(DataGridViewDataErrorContexts.Commit)
      UpdateSelectedCount()
    End If

  End Sub

  Private Sub UpdateSelectedCount()
    Dim selectedCount As Integer = _zones.Where(Function(z) z.Selected).Count()
    Me.Text = String.Format("Zone Selector ({0}/{1})", selectedCount, _zones.Count)
  End Sub

  Public ReadOnly Property SelectedZones As List(Of Zone)
    Get
      ' Builds a new list on each read, so adding to or removing from it leaves _zones unchanged.
      Return _zones.Where(Function(z) z.Selected).ToList
    End Get
  End Property

End Class
