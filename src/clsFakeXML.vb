''' <summary>
''' Parses a flat tag string into an ordered list of name/text pairs. The constructor first adds one
''' label for each closing tag, in order, and then fills each label's text. Callers read labels by
''' index or by name, and a name that is not found yields a detached empty label instead of Nothing.
''' </summary>
Public Class clsFakeXML
    Private cLables As List(Of clsLable)

    Public ReadOnly Property count
        Get
            Return cLables.Count
        End Get
    End Property


    Private Sub GetFakeXMLLables(fakeXML As String)
        Dim LableName As String = ""
        Dim pos As Integer = 0

        Do
            ' Each pass resumes just after the previous "</", so every closing tag adds one label,
            ' repeated names included.
            pos = fakeXML.IndexOf("</", pos)
            If pos >= 0 Then
                pos += 2
                LableName = fakeXML.Substring(pos)
                LableName = LableName.Substring(0, LableName.IndexOf(">"))
                cLables.Add(New clsLable(LableName))
            End If
        Loop Until pos < 0
    End Sub

    Private Sub GetlableStrings(fakeXML As String)
        Dim startpos As Integer = 0
        Dim endpos As Integer = 0
        For n As Integer = 0 To cLables.Count - 1
            ' For "<A>xy</A>" the text starts at 0 + 1 + 2 = 3 and ends at 5, giving "xy". A
            ' repeated name always matches its first pair, so every copy gets the same text.
            startpos = fakeXML.IndexOf("<" & cLables(n).Name & ">") + cLables(n).Name.Length + 2
            endpos = fakeXML.IndexOf("</" & cLables(n).Name & ">")
            cLables(n).Text = fakeXML.Substring(startpos, endpos - startpos)
        Next

    End Sub

    Public Function ItemByName(Name As String) As Integer
        For i As Integer = 0 To cLables.Count - 1
            If cLables(i).Name = Name Then
                Return i
            End If
        Next
        Return -1 'nicht gefunden
    End Function

    Public Function Lables(item As Integer) As clsLable
        Return cLables(item)
    End Function

    Public Function Lables(Name As String) As clsLable
        For i As Integer = 0 To cLables.Count - 1
            If cLables(i).Name = Name Then
                Return cLables(i)
            End If
        Next
        ' The label is not added to the list, so count and indexes stay unchanged.
        Dim L As New clsLable(Name)
        L.Text = ""
        Return L
    End Function

    '<Reguser></Reguser><LicenceNo>4</LicenceNo><Benutzer>20</Benutzer><Max_Benutzer>20</Max_Benutzer><AutoUpdate>1</AutoUpdate><EndDate>20131031</EndDate><Text_extern></Text_extern><Text_intern></Text_intern>
    Public Sub New(fakeXML As String)
        cLables = New List(Of clsLable)
        GetFakeXMLLables(fakeXML)
        GetlableStrings(fakeXML)
    End Sub
End Class
