' Lets the user type an opening balance into the Bestand column of grdKontoSumme and stores it in
' the database. CellEnter remembers the cell's current value in the shared OldBestandValue and
' opens the editor. CellEndEdit then checks the typed text and puts that remembered value back if
' the text is not a whole number. Otherwise it either removes the opening balance or saves it for
' the row's lt_key.
Imports System.Data.OleDb
Imports Npgsql

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  Private Sub grdKontoSumme_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdKontoSumme.CellEnter

    If Not grdKontoSumme.Columns.Contains("Bestand") Then Exit Sub

    ' Entering another column, a header row, or working without a mainkey leaves the grid in
    ' normal selection mode.
    If e.ColumnIndex <> grdKontoSumme.Columns("Bestand").Index Or _
       e.RowIndex < 0 Or _
       Database.mainkey = 0 Then Exit Sub

    If Not IsDBNull(grdKontoSumme(e.ColumnIndex, e.RowIndex).Value) Then
      OldBestandValue = grdKontoSumme(e.ColumnIndex, e.RowIndex).Value
    Else
      OldBestandValue = ""
    End If


    grdKontoSumme.BeginEdit(True)
  End Sub

  Private Sub grdKontoSumme_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdKontoSumme.CellEndEdit

    If IsNothing(Database) Then Exit Sub

    Dim value As String
    Dim NewValue As Boolean = False
    Dim ltkey As Integer

    Dim anfang_ist_alt As Integer
    Dim anfang_soll As Integer

    value = grdKontoSumme(e.ColumnIndex, e.RowIndex).Value.ToString.Trim

    If value <> "" Then
      ' IsNumeric accepts decimal separators, so they are rejected here to allow only whole
      ' numbers.
      If value.Contains(".") Then NewValue = True
      If value.Contains(",") Then NewValue = True

      ' OrElse keeps CDbl from running on text that is not numeric, and the range check stops CInt
      ' below from overflowing.
      If Not IsNumeric(value) OrElse Math.Abs(CDbl(value)) > Integer.MaxValue Then
        NewValue = True
      End If
    End If

    If NewValue Then
      grdKontoSumme(e.ColumnIndex, e.RowIndex).Value = OldBestandValue
      Exit Sub
    End If

    ltkey = grdKontoSumme.Item(grdKontoSumme.Columns("lt_key").Index, e.RowIndex).Value

    Dim mainkey As Integer = Database.mainkey

    If value = "" Then
      Database.AnfangsbestandKill(mainkey, ltkey)
    Else

      anfang_ist_alt = grdKontoSumme.Item(grdKontoSumme.Columns("Saldo").Index, e.RowIndex).Value

      ' The stored amount is the difference from the current Saldo: typing 500 where Saldo is 320
      ' saves 180.
      anfang_soll = CInt(value) - anfang_ist_alt

      Database.AnfangsbestandSet(mainkey, ltkey, anfang_soll)

    End If

  End Sub

  Private Sub grdKontoSumme_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdKontoSumme.DataError
    e.Cancel = False
  End Sub

End Class
