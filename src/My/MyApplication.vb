' Sets a minimum splash screen time of two seconds. At startup it scans the command-line arguments
' and stores the one ending in licpkt3 in NEWLICENCEFILE, where other code can read it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Class MyApplication

        Public NEWLICENCEFILE As String

        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of System.String)) As Boolean
            Me.MinimumSplashScreenDisplayTime = 2000
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup

            Me.HandleCommandLine(e.CommandLine)
        End Sub

        Private Sub HandleCommandLine(ByVal CommandLine As Collections.ObjectModel.ReadOnlyCollection(Of String))
            Dim s As String
            Dim Extension_OHNE_Punkt As String
            Extension_OHNE_Punkt = "licpkt3"
            For Each s In CommandLine
                ' The check ignores case and needs no dot, so any argument ending in licpkt3
                ' matches. If several match, the last one wins; if none match, the field stays
                ' Nothing.
                If s.ToLower.EndsWith(Extension_OHNE_Punkt) Then
                    Me.NEWLICENCEFILE = s
                End If
            Next
        End Sub

    End Class
End Namespace
