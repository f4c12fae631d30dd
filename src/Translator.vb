Imports System.Globalization
Imports Mono.Data.Sqlite

''' <summary>
''' Translator > PD2STPRO: reads a plant design file, one record a line, and writes a STAAD
''' input file beside it.
''' </summary>
Public Class Translator
    Const SectionSql As String = "SELECT Section FROM Sections WHERE Catref = @Key"
    Const MaterialSql As String = "SELECT Material FROM Materials WHERE Matref = @Key"

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        If OpenFile.ShowDialog() = DialogResult.OK Then FileName.Text = OpenFile.FileName
    End Sub

    Private Sub TranslateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslateButton.Click
        Dim Joints, Members As Integer
        Try
            ' Translate fills Joints and Members ByRef, and this message is reached only after the
            ' output file has been written.
            Dim StdFile As String = Translate(FileName.Text, Joints, Members)
            MsgBox("STAAD file written: " & StdFile & vbCrLf & Joints & " joints, " & Members & " members", MsgBoxStyle.Information, ProductDesc)
        Catch ex As Exception
            ' Every failure ends here as one error box, including the file, line and catalogue
            ' messages that Translate builds.
            MsgBox(ex.Message, MsgBoxStyle.Critical, ProductDesc)
        End Try
    End Sub

    ''' <summary>
    ''' Writes InputFile's model to a .std file beside it and returns that file's path. An error
    ''' throws with a message naming the file, line or catalogue reference, and writes nothing.
    ''' </summary>
    Public Function Translate(ByVal InputFile As String, ByRef Joints As Integer, ByRef Members As Integer) As String
        If InputFile = "" OrElse Not IO.File.Exists(InputFile) Then
            Throw New ApplicationException("Plant design file not found: " & InputFile)
        End If
        ' Nodes stay in millimetres as read. Joints are converted only when they are written, and
        ' Beta uses these raw values because units do not change an angle.
        Dim Nodes As New List(Of Double())
        Dim Sections As New List(Of Object)
        ' i counts blank lines too, so errors give the file's 1-based line number. Joints and
        ' members are numbered only by their own records: in the tests the NODE after a blank
        ' fourth line is still joint 4.
        Dim Lines() As String = IO.File.ReadAllLines(InputFile)
        For i As Integer = 0 To Lines.Length - 1
            If Lines(i).Trim() = "" Then Continue For
            Try
                Dim sData() As String = Lines(i).Split(","c)
                If sData(0) = "NODE" Then
                    Nodes.Add(New Double() {DecodeDouble(sData(1)), DecodeDouble(sData(2)), DecodeDouble(sData(3))})
                Else
                    ' Any record other than NODE is a member, numbered by its position among the
                    ' member records.
                    Sections.Add(ReadMember(sData))
                End If
            Catch ex As Exception
                ' Only reading is wrapped here. A later failure, such as an unknown catalogue
                ' reference, propagates with its own message and no line number.
                Throw New ApplicationException(InputFile & ", line " & (i + 1) & ": " & ex.Message)
            End Try
        Next

        ' The whole file is built in memory and written only at the end, so any throw before that
        ' leaves no file.
        Dim Out As New List(Of String)
        Out.Add("STAAD SPACE")
        Out.Add("SET Z UP")
        Out.Add("UNIT " & Unit.Length & " " & Unit.Force)
        Out.Add("JOINT COORDINATES")
        For j As Integer = 1 To Nodes.Count
            Out.Add(j & " " & Num(EncodeLength(Nodes(j - 1)(0))) & " " & Num(EncodeLength(Nodes(j - 1)(1))) & " " & Num(EncodeLength(Nodes(j - 1)(2))))
        Next
        Out.Add("MEMBER INCIDENCES")
        For m As Integer = 1 To Sections.Count
            ' Sections holds Object, so StartIndex, EndIndex, Standard and the other members used
            ' below are late-bound. Each section class must expose them under these names, or the
            ' call fails at run time.
            Out.Add(m & " " & Sections(m - 1).StartIndex & " " & Sections(m - 1).EndIndex)
        Next
        Dim Standards As New List(Of String)
        For Each s As Object In Sections
            If Not Standards.Contains(s.Standard) Then Standards.Add(s.Standard)
        Next
        For Each Standard As String In Standards
            Out.Add("MEMBER PROPERTY " & Standard)
            ' Members keep their own numbers inside each block, so the tests write 1 3 4 5 under
            ' AMERICAN and 2 6 7 8 9 under PRISMATIC.
            For m As Integer = 1 To Sections.Count
                If Sections(m - 1).Standard = Standard Then Out.Add(m & " " & PropertyText(Sections(m - 1)))
            Next
        Next

        Dim Offsets As New List(Of String), Releases As New List(Of String)
        For m As Integer = 1 To Sections.Count
            Dim s As Object = Sections(m - 1)
            ' Offsets are stored already converted: a record's 0 0 150 is written as 0 0 0.15
            ' under METER with no further scaling here.
            If IsOffset(s.StartOffset) Then Offsets.Add(m & " START " & OffsetText(s.StartOffset))
            If IsOffset(s.EndOffset) Then Offsets.Add(m & " END " & OffsetText(s.EndOffset))
            If s.StartRelease <> "" Then Releases.Add(m & " START " & s.StartRelease)
            If s.EndRelease <> "" Then Releases.Add(m & " END " & s.EndRelease)
        Next
        If Offsets.Count > 0 Then
            Out.Add("MEMBER OFFSET")
            Out.AddRange(Offsets)
        End If
        If Releases.Count > 0 Then
            Out.Add("MEMBER RELEASE")
            Out.AddRange(Releases)
        End If

        Out.Add("CONSTANTS")
        For m As Integer = 1 To Sections.Count
            ' A Matref missing from the materials database, or one with a NULL Material, falls
            ' back to DefaultMatName, as /UNKNOWN does in the tests.
            Dim Material As String = LookUp(MatConnection, MaterialSql, Sections(m - 1).Matref)
            If Material = "" Then Material = DefaultMatName
            Out.Add("MATERIAL " & Material & " MEMB " & m)
        Next
        For m As Integer = 1 To Sections.Count
            ' Beta rounds its result, so a near-zero angle equals 0 and writes no BETA line.
            Dim Angle As Double = Beta(Sections(m - 1), Nodes)
            If Angle <> 0 Then Out.Add("BETA " & Num(Angle) & " MEMB " & m)
        Next
        Out.Add("FINISH")

        Joints = Nodes.Count
        Members = Sections.Count
        ' The output sits beside the input with its extension replaced by .std, overwriting any
        ' earlier output there.
        Translate = IO.Path.ChangeExtension(InputFile, ".std")
        IO.File.WriteAllLines(Translate, Out)
    End Function

    ''' <summary>
    ''' A member record read by the _Assign function of its record name.
    ''' </summary>
    Private Function ReadMember(ByVal sData() As String) As Object
        Dim Assign As New _Assign
        Dim x As Object
        Select Case sData(0)
            Case "ISECTION" : x = New _Isection : Assign.I_Section(x, sData)
            Case "CHANNEL" : x = New _Channel : Assign.Channel_Section(x, sData)
            Case "ANGLE" : x = New _Angle : Assign.Angle_Section(x, sData)
            Case "TEE" : x = New _Tee : Assign.Tee_Section(x, sData)
            Case "BOX" : x = New _Box : Assign.Box_Section(x, sData)
            Case "TUBE" : x = New _Tube : Assign.Tube_Section(x, sData)
            Case "CIRCULAR" : x = New _CircularSection : Assign.Circular_Section(x, sData)
            Case "RECTANGLE" : x = New _Rectangle : Assign.Rectangular_Section(x, sData)
            Case "GENERAL" : x = New _GenSection : Assign.General_Section(x, sData)
            ' Translate's loop catches this and reports it with the record's line number.
            Case Else : Throw New ApplicationException("unknown record " & sData(0))
        End Select
        Return x
    End Function

    ''' <summary>
    ''' The text after the member number in a MEMBER PROPERTY block. A catalogue section is looked
    ''' up in the user table first, then in the STAAD section table.
    ''' </summary>
    Private Function PropertyText(ByVal s As Object) As String
        ' These five kinds are written from their stored dimensions; only I-sections, channels,
        ' angles and tees reach the catalogue lookup below.
        If TypeOf s Is _Box Then
            Return "TABLE ST TUBE DT " & Num(s.Depth) & " WT " & Num(s.Width) & " TH " & Num(s.Thickness)
        ElseIf TypeOf s Is _Rectangle Then
            Return "PRIS YD " & Num(s.Depth) & " ZD " & Num(s.Width)
        ElseIf TypeOf s Is _Tube Then
            ' A 168.3 mm diameter with a 7.1 mm wall under METER gives OD 0.1683 and ID 0.1541.
            Return "TABLE ST PIPE OD " & Num(s.Diameter) & " ID " & Num(s.Diameter - 2 * s.Thickness)
        ElseIf TypeOf s Is _CircularSection Then
            Return "PRIS YD " & Num(s.Diameter)
        ElseIf TypeOf s Is _GenSection Then
            ' Num uses exponent form for small values: an Ix of 3000000 mm4 under METER prints as
            ' 3E-06.
            Return "PRIS AX " & Num(s.Ax) & " AY " & Num(s.Ay) & " AZ " & Num(s.Az) & " IX " & Num(s.Ix) & " IY " & Num(s.Iy) & " IZ " & Num(s.Iz)
        End If
        ' The user table wins when both databases list the same Catref.
        Dim Section As String = LookUp(UserConnection, SectionSql, s.Catref)
        If Section = "" Then Section = LookUp(StConnection, SectionSql, s.Catref)
        If Section = "" Then Throw New ApplicationException("Catalogue reference " & s.Catref & " is in no section table")
        ' For an I-section the found name is also stored on the object, as a side effect of
        ' building the text.
        If TypeOf s Is _Isection Then s.StaadSection = Section
        Return "TABLE " & Section
    End Function

    ''' <summary>
    ''' The angle in degrees about the member's local x from STAAD's default local y, under SET Z
    ''' UP, to the member's YAxis.
    ''' </summary>
    Private Function Beta(ByVal s As Object, ByVal Nodes As List(Of Double())) As Double
        Dim a() As Double = Nodes(s.StartIndex - 1), b() As Double = Nodes(s.EndIndex - 1)
        Dim x() As Double = {b(0) - a(0), b(1) - a(1), b(2) - a(2)}
        Dim Length As Double = Math.Sqrt(Dot(x, x))
        x = New Double() {x(0) / Length, x(1) / Length, x(2) / Length}
        Dim y0() As Double = {0, 1, 0}
        ' 1 - x(2)^2 is the squared length of x's part off the Z axis. At or below 1e-9 the member
        ' counts as vertical, and the reference stays global +Y.
        If 1 - x(2) * x(2) > 0.000000001 Then
            ' Global +Z less its part along x, crossed with x; its length does not change the angle.
            y0 = Cross(New Double() {-x(2) * x(0), -x(2) * x(1), 1 - x(2) * x(2)}, x)
        End If
        Dim y() As Double = {s.YAxis.X, s.YAxis.Y, s.YAxis.Z}
        ' Atan2 of (y0×y)·x and y0·y gives the signed angle from y0 to y about x, in degrees
        ' within ±180, rounded to six places. For example, a member along +X has y0 = (0,1,0), so
        ' a YAxis of (0,0,1) gives Atan2(1,0) = 90.
        Return Math.Round(Math.Atan2(Dot(x, Cross(y0, y)), Dot(y0, y)) * 180 / Math.PI, 6)
    End Function

    Private Function Dot(ByVal a() As Double, ByVal b() As Double) As Double
        Return a(0) * b(0) + a(1) * b(1) + a(2) * b(2)
    End Function

    Private Function Cross(ByVal a() As Double, ByVal b() As Double) As Double()
        Return New Double() {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    Private Function IsOffset(ByVal o As General.Offset) As Boolean
        Return o.X <> 0 OrElse o.Y <> 0 OrElse o.Z <> 0
    End Function

    Private Function OffsetText(ByVal o As General.Offset) As String
        Return Num(o.X) & " " & Num(o.Y) & " " & Num(o.Z)
    End Function

    ''' <summary>
    ''' InvariantCulture keeps the decimal point as "." whatever the machine's culture.
    ''' </summary>
    Private Function Num(ByVal Value As Double) As String
        Return Value.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The first column that Sql, with Key as its @Key parameter, returns from Connection; ""
    ''' when there is no row.
    ''' </summary>
    Private Function LookUp(ByVal Connection As SqliteConnection, ByVal Sql As String, ByVal Key As String) As String
        Using Command As New SqliteCommand(Sql, Connection)
            Command.Parameters.AddWithValue("@Key", Key)
            Dim Value As Object = Command.ExecuteScalar()
            ' ExecuteScalar gives Nothing for no row and DBNull for a NULL column. Both return "",
            ' which the callers treat as not found.
            If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
            Return CStr(Value)
        End Using
    End Function
End Class
