''' <summary>
''' Turns a stored licence string into typed licence fields. Assigning CodedString decodes it with
''' Allgemein.CodeString, parses the result as tags with clsFakeXML and copies the tag texts into
''' the fields. The private DecodedString setter runs the same chain from the plain side. Clean
''' resets everything and runs first in New and in load, so fakeXML is never Nothing.
''' </summary>
Public Class clsLicence
    Private ofakeXML As clsFakeXML

    Private Property sDecodedString As String
    Private Property sCodedString As String

    Private Property sReguser As String
    Private Property iLicenceNo As Integer
    Private Property sText_extern As String
    Private Property sText_intern As String
    Private Property dEndDate As Date
    Private Property bValid As Boolean

    Public ReadOnly Property Valid As Boolean
        Get
            Return bValid
        End Get
    End Property

    Public ReadOnly Property Reguser As String
        Get
            Return sReguser
        End Get
    End Property

    ''' <summary>
    ''' The stored Integer is returned as its decimal text.
    ''' </summary>
    Public ReadOnly Property LicenceNo As String
        Get
            Return iLicenceNo
        End Get
    End Property

    Public ReadOnly Property Text_extern As String
        Get
            Return sText_extern
        End Get
    End Property

    Public ReadOnly Property Text_intern As String
        Get
            Return sText_intern
        End Get
    End Property

    Public ReadOnly Property EndDate As Date
        Get
            Return dEndDate
        End Get
    End Property

    Private Property DecodedString
        Get
            Return sDecodedString
        End Get
        Set(value)
            sDecodedString = value
            sCodedString = Allgemein.CodeString(value, True, bValid)
            ofakeXML = New clsFakeXML(value)
            FillLicenceInfo()
        End Set
    End Property
    Public Property CodedString
        Get
            Return sCodedString
        End Get
        Set(value)
            sCodedString = value
            sDecodedString = Allgemein.CodeString(value, False, bValid)
            ofakeXML = New clsFakeXML(sDecodedString)
            FillLicenceInfo()
        End Set
    End Property

    Public ReadOnly Property fakeXML
        Get
            Return ofakeXML
        End Get
    End Property

    Private Sub FillLicenceInfo()
        ' An empty parse forces bValid to False, and nothing in this method sets it to True.
        If ofakeXML.count = 0 Then bValid = False
        ' Lables(Name) returns an empty-text label for a missing tag, so every absent tag falls to
        ' its Else branch.
        If ofakeXML.Lables("Reguser").Text.ToString <> "" Then
            sReguser = ofakeXML.Lables("Reguser").Text.ToString
        Else
            sReguser = ""
        End If
        If ofakeXML.Lables("LicenceNo").Text.ToString <> "" Then
            ' Non-numeric text makes CInt throw, and the exception leaves the CodedString setter.
            iLicenceNo = CInt(ofakeXML.Lables("LicenceNo").Text.ToString)
        Else
            ' A missing LicenceNo counts as 1 here, while Clean sets 0.
            iLicenceNo = 1
        End If
        If ofakeXML.Lables("Text_extern").Text.ToString <> "" Then
            sText_extern = ofakeXML.Lables("Text_extern").Text.ToString
        Else
            sText_extern = ""
        End If
        If ofakeXML.Lables("Text_intern").Text.ToString <> "" Then
            sText_intern = ofakeXML.Lables("Text_intern").Text.ToString
        Else
            sText_intern = ""
        End If
        If ofakeXML.Lables("EndDate").Text.ToString <> "" Then
            Dim sDate As String = ofakeXML.Lables("EndDate").Text.ToString
            ' The first four characters give the year, then two each give the month and the day. A
            ' value shorter than eight characters makes Substring throw.
            dEndDate = DateSerial(CInt(sDate.Substring(0, 4)), CInt(sDate.Substring(4, 2)), CInt(sDate.Substring(6, 2)))
        Else
            ' Nothing assigns the default Date value.
            dEndDate = Nothing
        End If

    End Sub

    Public Sub Clean()
        ofakeXML = New clsFakeXML("")

        sDecodedString = ""
        sCodedString = ""

        sReguser = ""
        iLicenceNo = 0
        sText_extern = ""
        sText_intern = ""
        dEndDate = Nothing
        bValid = False
    End Sub

    Public Sub New()
        Clean()
    End Sub

    Public Sub load()
        Clean()
        ' Clean runs first, so no field from an earlier licence survives a parse that stops
        ' partway.
        Me.CodedString = My.Settings.Licence
    End Sub
End Class
