''' <summary>
'''  steuert das verteilen von Gruppen auf Gruppen
''' </summary>
''' <remarks></remarks>
Public Class frmGruppen

    ''' <summary>
    ''' Info welcher Art die Gruppen sind
    ''' Also welche Gruppenbeziehung auf welche Elemente zu treffen
    ''' Wird so übergeben
    ''' </summary>
    ''' <remarks></remarks>
    Public InfoText As String = ""

    ''' <summary>
    ''' Sammlung der in betracht zu ziehenden Gruppenbeziehungen
    ''' </summary>
    ''' <remarks></remarks> 
    Public INGroups

    ''' <summary>
    ''' Sammlung der in betracht zu ziehenden Gruppenbeziehungen
    ''' </summary>
    ''' <remarks></remarks>
    Private AllGroups

    ''' <summary>
    ''' linke Gruppenliste
    ''' </summary>
    ''' <remarks></remarks>
    Private LeftGroups As New List(Of clsGruppenelement)

    ''' <summary>
    ''' rechte Gruppenliste
    ''' </summary>
    ''' <remarks></remarks>
    Private RightGroups As New List(Of clsGruppenelement)

    ''' <summary>
    ''' BindingSource für die Listen
    ''' </summary>
    ''' <remarks></remarks>
    Private LeftSource As BindingSource

    ''' <summary>
    ''' BindingSource für die Listen
    ''' </summary>
    ''' <remarks></remarks>
    Private RightSource As BindingSource

    ''' <summary>
    ''' Source für das ziehen
    ''' </summary>
    ''' <remarks></remarks>
    Dim source As ListBox

    ''' <summary>
    ''' Eröffnet die libere und die reheite Liste für die Gruppen her
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmGruppen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim inb As String = ""

        Init.ml.Language_Set(Me)

        lblInfo.Text = InfoText
        ' Group relations get the group collection and all others the element collection; the info
        ' text key also differs.
        If TypeOf INGroups Is clsGrouprelationsForGroups Then
            AllGroups = New clsGruppeWithGroups(INGroups.Type)
            Select Case AllGroups.Type
                Case Allgemein.Elementtypes.lt
                    inb = Init.ml.getML("groupInfoLT")
                Case Allgemein.Elementtypes.tp
                    inb = Init.ml.getML("groupInfoTP")
            End Select

        Else
            AllGroups = New clsGruppeWithElements(INGroups.Type)
            Select Case AllGroups.Type
                Case Allgemein.Elementtypes.lt
                    inb = Init.ml.getML("groupInfoGLT")
                Case Allgemein.Elementtypes.tp
                    inb = Init.ml.getML("groupInfoGTP")
            End Select

        End If

        gbGroupInfo.Text = inb
        SelectGroups()

        ' The bindings are set after SelectGroups, so the lists are already filled when first
        ' shown.
        LeftSource = New BindingSource()
        LeftSource.DataSource = LeftGroups
        lsbGroupOut.DataSource = LeftSource

        lsbGroupOut.DisplayMember = "name"

        RightSource = New BindingSource()
        RightSource.DataSource = RightGroups
        lsbGroupIn.DataSource = RightSource

        lsbGroupIn.DisplayMember = "name"

    End Sub

    ''' <summary>
    ''' Eröffnet die listen für die Gruppen her
    ''' </summary>
    ''' <remarks></remarks>
    Sub SelectGroups()

        ' The lists are cleared, not replaced, because LeftSource and RightSource hold these same
        ' instances; new lists would leave the list boxes showing the old data.
        LeftGroups.Clear()
        RightGroups.Clear()

        For Each gr As clsGruppenelement In AllGroups.Groupelements
            ' Membership is decided only by the key in INGroups.colInKey, so each element ends up
            ' in exactly one of the two lists.
            If INGroups.colInKey.IndexOf(gr.Key) > -1 Then
                RightGroups.Add(gr)
            Else
                LeftGroups.Add(gr)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fügt alle ausgewählten Gruppen Hinzu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btngroupin_Click(sender As Object, e As EventArgs) Handles btngroupin.Click
        AddElement()
    End Sub

    ''' <summary>
    ''' Entfernt alle ausgewählten Gruppen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btngroupout_Click(sender As Object, e As EventArgs) Handles btngroupout.Click
        RemoveElement()
    End Sub

    ''' <summary>
    ''' Verlässt das Fenster ohne Änderungen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Bestätigt die Änderungen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fügt alle ausgewählten Gruppen Hinzu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddElement()
        For Each gr As clsGruppenelement In lsbGroupOut.SelectedItems
            ' INGroups is changed right away, before OK or Cancel is pressed.
            INGroups.AddKey(gr.Key)
        Next
        ' Both lists are rebuilt from the keys, so the lists always match INGroups after a move.
        SelectGroups()

        ' List(Of T) raises no change events, so the list boxes only show the new contents after
        ' ResetBindings.
        LeftSource.ResetBindings(False)
        RightSource.ResetBindings(False)

    End Sub

    ''' <summary>
    ''' Entfernt alle ausgewählten Gruppen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveElement()
        For Each gr As clsGruppenelement In lsbGroupIn.SelectedItems
            INGroups.RemoveKey(gr.Key)
        Next
        SelectGroups()

        LeftSource.ResetBindings(False)
        RightSource.ResetBindings(False)

    End Sub

    Private Sub lsbGroupOut_MouseDown(sender As Object, e As MouseEventArgs) Handles lsbGroupOut.MouseDown
        Dim lsb = CType(sender, ListBox)

        ' IndexFromPoint returns -1 for a click below the last item, so no drag starts there.
        Dim index = lsb.IndexFromPoint(New Point(e.X, e.Y))

        If index >= 0 Then
            source = lsb

            ' DoDragDrop waits until the drop is done. The drop moves the whole selection; the
            ' dragged item only serves for the type check in DragEnter.
            lsb.DoDragDrop(lsb.Items(index), DragDropEffects.Move)
        End If
    End Sub

    Private Sub lsbGroupIn_DragEnter(sender As Object, e As DragEventArgs) Handles lsbGroupIn.DragEnter
        ' Only a dragged clsGruppenelement is accepted, so data from outside the form is refused.
        If e.Data.GetDataPresent(GetType(clsGruppenelement)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lsbGroupIn_DragDrop(sender As Object, e As DragEventArgs) Handles lsbGroupIn.DragDrop
        Dim lsb = CType(sender, ListBox)

        ' The name check stops a drop back onto the list it came from. source stays set after the
        ' drag ends.
        If Me.source IsNot Nothing AndAlso Me.source.Name <> lsb.Name Then
            AddElement()
        End If
    End Sub

    Private Sub lsbGroupIn_MouseDown(sender As Object, e As MouseEventArgs) Handles lsbGroupIn.MouseDown
        Dim lsb = CType(sender, ListBox)

        Dim index = lsb.IndexFromPoint(New Point(e.X, e.Y))

        If index >= 0 Then
            source = lsb
            lsb.DoDragDrop(lsb.Items(index), DragDropEffects.Move)
        End If
    End Sub

    Private Sub lsbGroupOut_DragEnter(sender As Object, e As DragEventArgs) Handles lsbGroupOut.DragEnter
        If e.Data.GetDataPresent(GetType(clsGruppenelement)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub lsbGroupOut_DragDrop(sender As Object, e As DragEventArgs) Handles lsbGroupOut.DragDrop
        Dim lsb = CType(sender, ListBox)

        If Me.source IsNot Nothing AndAlso Me.source.Name <> lsb.Name Then
            RemoveElement()
        End If

    End Sub

End Class
