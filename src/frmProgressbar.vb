' Shows progress by filling part of pic_Progress in proportion to Value/MaxValue, on a form owned
' by the caller's form. While the bar is shown, the caller's form is disabled. Reaching MaxValue
' re-enables the caller and closes the bar. A False return tells the caller that the user closed
' the window.
Imports System.Windows.Forms

Public Class frmProgressbar

  Private auto_close As Boolean

  Public Function FillProgress(ByVal Value As Decimal, _
                               ByVal MaxValue As Decimal, _
                               ByVal Text As String, _
                               ByVal formular As Form, _
                               Optional ByVal WithExitButton As Boolean = False) As Boolean


    If Not Me.Visible Then
      Me.ControlBox = WithExitButton
      formular.Enabled = False
      Me.Show(formular)
    End If

    Me.Text = Text
    auto_close = False

    Dim g As Graphics

    g = pic_Progress.CreateGraphics()

    ' Fill width scales to the box, so Value 25, MaxValue 100 and a width of 200 fill 50 pixels.
    g.FillRectangle(Brushes.Blue, 0, 0, (Value * (pic_Progress.Width / MaxValue)), pic_Progress.Height)
    g.Dispose()

    ' DoEvents lets a user close run FormClosed, which sets auto_close before the check below.
    System.Windows.Forms.Application.DoEvents()

    If Value = MaxValue Then
      auto_close = True
      formular.Enabled = True
      formular.Activate()
      Me.Close()

      Return True
    End If

    If auto_close Then
      formular.Enabled = True
      formular.Activate()
    End If

    Return Not auto_close
  End Function
  Private Sub frmProgressbar_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' A close made by FillProgress needs no marking; any other close sets the flag so the running
    ' call returns False.
    If auto_close Then Return

    auto_close = True
  End Sub
End Class
