Option Explicit On

Imports System.Security.Cryptography
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ' important privates:
    Private OldBestandValue As String

    ''' <summary>
    ''' None of the control fields has an initializer, so every control is Nothing until
    ''' InitializeComponent returns. Code added to this constructor must go after that call, or it
    ''' will hit a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form cleanup still runs when disposing the component
        ' container throws. Without it, the window handle and the child controls would stay alive.
        Try
            ' Managed objects may only be released when disposing is True. A False value means the
            ' call came from the finalizer, where other objects may already be gone. components
            ' can also be Nothing if nothing was ever added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always called last and with the same flag, so the base class can run its own cleanup
            ' for both the disposing and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
