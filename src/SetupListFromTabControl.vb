''' <summary>
''' Turns a TabControl into a list-driven settings view. Init hides the tab headers, binds the grid
''' lstEinstellungen to the tab pages and shows only each page's text and background image.
''' Selecting a grid row switches to the tab at the same index, and SelectItem does the same by page
''' name. Init must run before either path, since both rely on mSourceTab.
''' </summary>
Public Class SetupListFromTabControl
    Private mSourceTab As TabControl
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Init(ByVal SourceTab As TabControl)
        ' Detaches the selection handler while the grid is bound and row 0 is selected, so those
        ' changes don't push indexes into the tab control; it is reattached at the end.
        RemoveHandler lstEinstellungen.SelectionChanged, AddressOf lstEinstellungen_SelectionChanged
        mSourceTab = SourceTab
        With mSourceTab
            .SuspendLayout()
            .SizeMode = TabSizeMode.Fixed
            ' Fixed-size headers 1 pixel high, drawn as buttons, leave the tabs practically
            ' invisible, so the grid takes their place.
            .ItemSize = New Size(0, 1)
            .Appearance = TabAppearance.Buttons
            .ResumeLayout()
            ' Binding to TabPages auto-generates a column per TabPage property; the loop below
            ' hides all but Text and BackgroundImage.
            lstEinstellungen.DataSource = .TabPages
        End With

        With Me.lstEinstellungen
            .ColumnHeadersVisible = False
            .RowHeadersVisible = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .CellBorderStyle = DataGridViewCellBorderStyle.None
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .BackgroundColor = Color.White
            For I = 0 To .Columns.Count - 1
                Select Case .Columns(I).DataPropertyName
                    Case "Text"
                        .Columns(I).DisplayIndex = 1
                        ' Fill weights 15 and 3 make the text column five times as wide as the
                        ' image column.
                        .Columns(I).FillWeight = 15
                    Case "BackgroundImage"
                        .Columns(I).DisplayIndex = 0
                        .Columns(I).FillWeight = 3
                    Case Else
                        .Columns(I).Visible = False
                End Select

            Next
        End With
        ' Assumes at least one tab page; with none, Rows(0) is out of range.
        lstEinstellungen.Rows(0).Selected = True
        AddHandler lstEinstellungen.SelectionChanged, AddressOf lstEinstellungen_SelectionChanged
    End Sub

    Private Sub lstEinstellungen_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEinstellungen.SelectionChanged
        ' Grid rows follow TabPages order, so the current row index is the matching tab index.
        mSourceTab.SelectedIndex = lstEinstellungen.CurrentRow.Index
        lstEinstellungen.Focus()
    End Sub

    Public Sub SelectItem(ByVal ItemName As String)
        With mSourceTab
            For I = 0 To .TabPages.Count - 1
                ' Matches the page's Name, not its caption; with no match nothing changes, and
                ' with duplicate names the first wins.
                If .TabPages(I).Name = ItemName Then
                    Dim Y = I
                    lstEinstellungen.Rows(Y).Selected = True
                    .SelectedIndex = Y
                    lstEinstellungen.Focus()
                    Exit For
                End If
            Next
        End With

    End Sub
End Class
