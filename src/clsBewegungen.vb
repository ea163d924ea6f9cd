' Holds one line of a booking: its own key, lt_key, and a count plus multiplier for each of tp1
' and tp2, with a remark. The constructor stores the values as given, then loads the
' clsLadungstraeger for lt_key once and keeps only its kurzbez as kurzbez_lt. clsBuchung creates
' these objects through AddBewegung and writes each one back as a line.
Option Strict On
Public Class clsBewegungen
    Dim ibewegung_key As Integer
    Dim ilt_key As Integer
    Dim itp1_lt As Integer
    Dim itp1_lt_multi As Integer
    Dim itp2_lt As Integer
    Dim itp2_lt_multi As Integer
    Dim sbemerkung As String

    ''' <summary>
    ''' Filled once in the constructor from the loaded carrier; changing lt_key afterwards leaves
    ''' this value as it was.
    ''' </summary>
    Dim skurzbez_lt As String
    Public Property kurzbez_lt As String
        Get
            Return skurzbez_lt
        End Get
        Set(value As String)
            skurzbez_lt = value
        End Set
    End Property

    Public Property bewegung_key As Integer
        Get
            Return ibewegung_key
        End Get
        Set(value As Integer)
            ibewegung_key = value
        End Set
    End Property
    Public Property lt_key As Integer
        Get
            Return ilt_key
        End Get
        Set(value As Integer)
            ilt_key = value
        End Set
    End Property
    Public Property tp1_lt As Integer
        Get
            Return itp1_lt
        End Get
        Set(value As Integer)
            itp1_lt = value
        End Set
    End Property
    Public Property tp1_lt_multi As Integer
        Get
            Return itp1_lt_multi
        End Get
        Set(value As Integer)
            ' Values below 1 are stored as 1, so 0 or -3 becomes 1; the constructor writes the
            ' field directly and does not pass through this check.
            If value < 1 Then value = 1
            itp1_lt_multi = value
        End Set
    End Property
    Public Property tp2_lt As Integer
        Get
            Return itp2_lt
        End Get
        Set(value As Integer)
            itp2_lt = value
        End Set
    End Property
    Public Property tp2_lt_multi As Integer
        Get
            Return itp2_lt_multi
        End Get
        Set(value As Integer)
            ' Same floor as tp1_lt_multi: anything below 1 is stored as 1.
            If value < 1 Then value = 1
            itp2_lt_multi = value
        End Set
    End Property
    Public Property bemerkung As String
        Get
            Return sbemerkung
        End Get
        Set(value As String)
            sbemerkung = value
        End Set
    End Property

    Public Sub New(ByVal bewegung_key As Integer, ByVal lt_key As Integer, ByVal tp1_lt As Integer, ByVal tp1_lt_multi As Integer, ByVal tp2_lt As Integer, ByVal tp2_lt_multi As Integer, ByVal bemerkung As String)
        ibewegung_key = bewegung_key
        ilt_key = lt_key
        itp1_lt = tp1_lt
        itp1_lt_multi = tp1_lt_multi
        itp2_lt = tp2_lt
        itp2_lt_multi = tp2_lt_multi
        sbemerkung = bemerkung

        ' The carrier is loaded by lt_key only to copy its short name; the object is not kept.
        Dim lt As New clsLadungstraeger
        lt.Load(lt_key)
        skurzbez_lt = lt.kurzbez
        lt = Nothing
    End Sub

End Class
