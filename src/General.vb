Imports System.Globalization

''' <summary>
''' The types the section classes hold, the STAAD unit setting, and the conversions from a
''' plant design record's text fields to the values that _Assign stores.
''' </summary>
Public Module General
    Public Structure Offset
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Structure

    Public Structure _Direction
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Structure

    Public Structure _Unit
        Public Length As String
        Public Force As String
    End Structure

    ''' <summary>
    ''' The STAAD unit words chosen in the Units dialog; _MainForm starts them at MMS and NEWTON.
    ''' </summary>
    Public Unit As _Unit

    ''' <summary>
    ''' The part of Text before Separator; the whole text when Separator is absent.
    ''' </summary>
    Public Function SplitToCatref(ByVal Text As String, ByVal Separator As String) As String
        Dim i As Integer = Text.IndexOf(Separator)
        If i = -1 Then Return Text
        Return Text.Substring(0, i)
    End Function

    ''' <summary>
    ''' The part of Text after Separator; "" when Separator is absent.
    ''' </summary>
    Public Function SplitToSpref(ByVal Text As String, ByVal Separator As String) As String
        Dim i As Integer = Text.IndexOf(Separator)
        If i = -1 Then Return ""
        Return Text.Substring(i + Separator.Length)
    End Function

    Public Function DecodeDouble(ByVal Text As String) As Double
        Return Double.Parse(Text, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function

    Public Function DecodeInt(ByVal Text As String) As Integer
        Return Integer.Parse(Text, NumberStyles.Integer, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' How many of Unit.Length make one millimetre.
    ''' </summary>
    Private Function LengthFactor() As Double
        Select Case Unit.Length
            Case "CM" : Return 0.1
            Case "DME" : Return 0.01
            Case "METER" : Return 0.001
            Case "KM" : Return 0.000001
            Case "INCHES" : Return 1 / 25.4
            Case "FEET" : Return 1 / 304.8
            Case Else : Return 1 ' MMS
        End Select
    End Function

    Public Function EncodeLength(ByVal Millimetres As Double) As Double
        Return Millimetres * LengthFactor()
    End Function

    Public Function EncodeArea(ByVal SquareMillimetres As Double) As Double
        Return SquareMillimetres * LengthFactor() ^ 2
    End Function

    Public Function EncodeMI(ByVal Millimetres4 As Double) As Double
        Return Millimetres4 * LengthFactor() ^ 4
    End Function

    ''' <summary>
    ''' "x y z" in millimetres to an offset in Unit.Length.
    ''' </summary>
    Public Function DecodeOffset(ByVal Text As String) As Offset
        Dim Millimetres As _Direction = DecodeDirection(Text)
        DecodeOffset.X = EncodeLength(Millimetres.X)
        DecodeOffset.Y = EncodeLength(Millimetres.Y)
        DecodeOffset.Z = EncodeLength(Millimetres.Z)
    End Function

    Public Function DecodeDirection(ByVal Text As String) As _Direction
        Dim v() As String = Text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        DecodeDirection.X = DecodeDouble(v(0))
        DecodeDirection.Y = DecodeDouble(v(1))
        DecodeDirection.Z = DecodeDouble(v(2))
    End Function

    ''' <summary>
    ''' Six 0/1 flags for FX FY FZ MX MY MZ to the names of the released ones, joined by spaces.
    ''' </summary>
    Public Function DecodeRelease(ByVal Flags As String) As String
        Dim Names() As String = {"FX", "FY", "FZ", "MX", "MY", "MZ"}
        Dim Released As New List(Of String)
        For i As Integer = 0 To 5
            If Flags.Chars(i) = "1"c Then Released.Add(Names(i))
        Next
        Return String.Join(" ", Released)
    End Function
End Module
