' Serves as a waiting dialog while the number of database connections is at or above the licence
' count. A timer polls the connection list, and once fewer connections than the licence number
' exist it sets GateOpen and closes the form; closing through the exit button leaves GateOpen
' False. While the gate stays shut, each poll compares the current connections with the previous
' poll's. Connections whose tick value has not changed are counted up in rounds and eventually
' killed, and a label shows the remaining wait.
Imports System.Windows.Forms

Public Class frmExpiredLicence
    Public GateOpen As Boolean = False

    Private Sub frmExpiredLicence_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops polling so no tick can run checks or close the form after it has already closed.
        tmrCheckDB.Enabled = False
    End Sub

    Private Sub frmExpiredLicence_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ml.Language_Set(Me)

        lblExpiredLicenceInfo.Text = ml.getML("lblExpiredLicenceInfo", Licence.LicenceNo)
        lblUnlockInfo.Text = ""
    End Sub

    Private Sub btnexit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub frmExpiredLicence_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Reset on every Shown, so a reused form only reports True if this showing ended because a
        ' slot opened.
        GateOpen = False
        tmrCheckDB.Enabled = True
    End Sub

    Private Sub icanseedeadpeople(clients As List(Of clsClient))
        ' Static locals keep their contents between timer ticks, so the comparison spans
        ' successive polls.
        Static previousClients As New List(Of clsClient)
        Static savedClients As New List(Of clsClient)
        Dim aliveClients As List(Of clsClient)

        For Each pc As clsClient In previousClients
            For i As Integer = 0 To clients.Count - 1
                If clients(i).id = pc.id Then
                    ' An unchanged tick since the last poll counts as one more idle round for that
                    ' client.
                    If clients(i).tick = pc.tick Then
                        Dim done As Boolean = False
                        For j As Integer = 0 To savedClients.Count - 1
                            If savedClients(j).id = pc.id Then
                                savedClients(j).round += 1
                                done = True
                                Exit For
                            End If
                        Next
                        If done = False Then
                            savedClients.Add(pc)
                        End If
                    Else
                        'remove from savedClients
                        For j As Integer = 0 To savedClients.Count - 1
                            If savedClients(j).id = pc.id Then
                                savedClients.RemoveAt(j)
                                Exit For
                            End If
                        Next
                    End If
                    Exit For
                End If
            Next
        Next

        ' The copy of savedClients is stripped of every id still connected, leaving entries whose
        ' connection has vanished, which are then dropped from savedClients.
        aliveClients = New List(Of clsClient)
        aliveClients.AddRange(savedClients)

        For Each c As clsClient In clients
            For i As Integer = 0 To aliveClients.Count - 1
                If c.id = aliveClients(i).id Then
                    aliveClients.RemoveAt(i)
                    Exit For
                End If
            Next
        Next

        For Each c As clsClient In aliveClients
            For i As Integer = 0 To savedClients.Count - 1
                If c.id = savedClients(i).id Then
                    savedClients.RemoveAt(i)
                    Exit For
                End If
            Next
        Next

        If savedClients.Count > 0 Then
            Dim LockInfo As String = ""

            'kill connections
            Dim maxround As Integer = 5
            ' Starting minround above maxround means "no client below the kill threshold"; the
            ' loop lowers it to the smallest remaining round.
            Dim minround As Integer = maxround + 1
            For Each c As clsClient In savedClients
                If c.round >= maxround Then
                    Database.ConnectionKill(c.id)
                Else
                    If c.round < minround Then
                        minround = c.round
                    End If
                End If
            Next
            If minround < maxround + 1 Then
                ' Estimated seconds until the next kill, e.g. interval 5000 ms and minround 2
                ' gives 5*(5+1) - 3*5 = 15.
                LockInfo &= ml.getML("lblUnlockInfo", maxround * (tmrCheckDB.Interval / 1000 + 1) - ((minround + 1) * (tmrCheckDB.Interval / 1000)))
            End If

            lblUnlockInfo.Text = LockInfo
        End If

        ' Stored for the next call.
        previousClients = clients
    End Sub

    Private Sub CheckDBZugriffslizenzen()
        Dim clients As New List(Of clsClient)
        clients = Database.ConnectionsGet()

        Dim currentUsers As Integer = 0
        ' A Nothing result counts as zero connections, which opens the gate.
        If IsNothing(clients) Then
            currentUsers = 0
        Else
            currentUsers = clients.Count
        End If

        If currentUsers < Licence.LicenceNo Then
            GateOpen = True
            Me.Close()
        Else
            icanseedeadpeople(clients)
        End If
    End Sub

    Private Sub tmrCheckDB_Tick(sender As System.Object, e As System.EventArgs) Handles tmrCheckDB.Tick
        CheckDBZugriffslizenzen()

        ' The new interval is applied only after the check, so the first tick uses the form's
        ' initial interval; DBcheckIntervall is in seconds.
        tmrCheckDB.Interval = mdlDatenbank.Database.DBcheckIntervall * 1000
    End Sub
End Class
