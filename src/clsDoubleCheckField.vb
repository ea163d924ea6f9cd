''' <summary>
''' Wraps one value of the DoubleCheckField enumeration as a checkable item with a display name. The
''' constructor reads the name and the initial checked state from system settings. Setting Checked
''' raises CheckChange, and ToString returns the name, so the object can be shown directly in a list
''' control.
''' </summary>
Public Class clsDoubleCheckField

    Private sName As String
    Private sENUMName As String
    Public eName As clsEinstellungenDB.DoubleCheckField
    Private bChecked As Boolean = False

    Public Event CheckChange()

    Public Sub New(ByVal ENUMDoubleCheck As clsEinstellungenDB.DoubleCheckField)
        eName = ENUMDoubleCheck

        sENUMName = ENUMDoubleCheck.ToString
        ' Values whose name starts with userfield may have a custom name stored under the enum
        ' name plus _name. An empty stored value falls back to the localized text.
        If sENUMName.ToString.StartsWith("userfield") Then
            Dim s As String = Database.SystemGet(sENUMName & "_name")
            sName = IIf(s = "", ml.getML(sENUMName), s)
        Else
            sName = ml.getML(sENUMName)
        End If

        Dim fields As String = Database.SystemGet("DoubleCheckFields")
        If fields.Contains(sENUMName) Then
            bChecked = True
        End If

    End Sub

    Public Property Checked() As Boolean
        Get
            Return bChecked
        End Get
        Set(ByVal value As Boolean)
            bChecked = value
            RaiseEvent CheckChange()
        End Set
    End Property

    ReadOnly Property Name() As String
        Get
            Return sName
        End Get
    End Property

    ReadOnly Property ENUMName() As String
        Get
            Return sENUMName
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return sName
    End Function

End Class
