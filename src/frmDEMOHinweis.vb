''' <summary>
''' Shows a notice containing BuchungenCount and keeps OK disabled while a timer drains a progress
''' bar from ZehntelSekondsToWait to zero, one step per tick. The caller must set BuchungenCount
''' before the form loads, because Load puts it into the label text.
''' </summary>
Public Class frmDEMOHinweis
    Friend BuchungenCount As Integer
    Private Const ZehntelSekondsToWait As Integer = 50

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Me.Close()
    End Sub

    Private Sub frmDEMOHinweis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ml.Language_Set(Me)

        lblDEMOHinweis.Text = ml.getML("lblDEMOHinweis", CStr(BuchungenCount))

        tmrDEMOHinweis.Start()

        pbDEMOwait.Maximum = ZehntelSekondsToWait
        pbDEMOwait.Value = ZehntelSekondsToWait
        pbDEMOwait.Step = 1
        pbDEMOwait.Minimum = 0

        btnok.Enabled = False
    End Sub

    Private Sub tmrDEMOHinweis_Tick(sender As Object, e As EventArgs) Handles tmrDEMOHinweis.Tick
        ' Keeps its value between ticks of this form instance, starting at 50, so the bar empties,
        ' OK is enabled and the timer stops on the 50th tick.
        Static sscounter As Object = ZehntelSekondsToWait

        sscounter -= 1
        If sscounter > 0 Then
            pbDEMOwait.Value = CInt(sscounter)
        Else
            pbDEMOwait.Value = CInt(sscounter)
            btnok.Enabled = True

            tmrDEMOHinweis.Enabled = False
        End If
    End Sub

    Private Sub pbDEMOwait_Click(sender As Object, e As EventArgs) Handles pbDEMOwait.Click

    End Sub
End Class
