''' <summary>
''' Holds the description of one structural member section: its MemberType, Standard, Catref, SpRef
''' and Matref strings, its depth, width and thickness, two end indices, end offsets, end releases
''' and three axis directions. Each property reads or writes one private field, and _Box, _Rectangle
''' and _CircularSection use this class as their base. The _Assign class fills these objects from
''' one split text record, with one function per shape. Each function reads fixed array positions
''' from index 1 upward and decodes each text value through General helpers. Every shape lays out
''' its record differently, so the positions in each function must match the shape being decoded.
''' </summary>
Public Class _Angle
    Dim sMemberType As String
    Dim sStandard As String
    Dim sCatref As String
    Dim sSpRef As String
    ''' <summary>
    ''' dDepth, dWidth and dThickness hold lengths that _Assign has already passed through
    ''' General.EncodeLength; on a new object, any of them that the assignment for its shape does
    ''' not set holds the Double default of 0.
    ''' </summary>
    Dim dDepth As Double
    Dim dWidth As Double
    Dim dThickness As Double
    ''' <summary>
    ''' Both index fields are filled by General.DecodeInt from the record's index columns.
    ''' </summary>
    Dim iStartIndex As Integer
    Dim iEndIndex As Integer
    ''' <summary>
    ''' The offsets and the axis directions below are kept in the General types that DecodeOffset
    ''' and DecodeDirection return.
    ''' </summary>
    Dim strucStartOffset As General.Offset
    Dim strucEndOffset As General.Offset
    ''' <summary>
    ''' The release strings hold what General.DecodeRelease returns for each end.
    ''' </summary>
    Dim sStartRelease As String
    Dim sEndrelease As String
    Dim strucXAxis As General._Direction
    Dim strucYAxis As General._Direction
    Dim strucZAxis As General._Direction
    Dim sMatref As String
    ''' <summary>
    ''' The properties declare no type, so they are Object-typed and the setter converts on
    ''' assignment into the typed field; a value that cannot convert to the field's Double, Integer
    ''' or General type fails when it is set, not when it is read.
    ''' </summary>
    Public Property MemberType
        Get
            ' Assigning to the property name inside Get sets the value the getter returns.
            MemberType = sMemberType
        End Get
        Set(ByVal value)
            sMemberType = value
        End Set
    End Property
    Property Standard
        Get
            Standard = sStandard
        End Get
        Set(ByVal value)
            sStandard = value
        End Set
    End Property
    Property Catref
        Get
            Catref = sCatref
        End Get
        Set(ByVal value)
            sCatref = value
        End Set
    End Property
    Property SpRef
        Get
            SpRef = sSpRef
        End Get
        Set(ByVal value)
            sSpRef = value
        End Set
    End Property
    Property Width
        Get
            Width = dWidth
        End Get
        Set(ByVal value)
            dWidth = value
        End Set
    End Property
    Property Depth
        Get
            Depth = dDepth
        End Get
        Set(ByVal value)
            dDepth = value
        End Set
    End Property
    Property Thickness
        Get
            Thickness = dThickness
        End Get
        Set(ByVal value)
            dThickness = value
        End Set
    End Property
    Property StartIndex
        Get
            StartIndex = iStartIndex
        End Get
        Set(ByVal value)
            iStartIndex = value
        End Set
    End Property
    Property EndIndex
        Get
            EndIndex = iEndIndex
        End Get
        Set(ByVal value)
            iEndIndex = value
        End Set
    End Property
    Property StartOffset
        Get
            StartOffset = strucStartOffset
        End Get
        Set(ByVal value)
            strucStartOffset = value
        End Set
    End Property
    Property EndOffset
        Get
            EndOffset = strucEndOffset
        End Get
        Set(ByVal value)
            strucEndOffset = value
        End Set
    End Property
    Property StartRelease
        Get
            StartRelease = sStartRelease
        End Get
        Set(ByVal value)
            sStartRelease = value
        End Set
    End Property
    Property EndRelease
        Get
            EndRelease = sEndrelease
        End Get
        Set(ByVal value)
            sEndrelease = value
        End Set
    End Property
    Property XAxis
        Get
            XAxis = strucXAxis
        End Get
        Set(ByVal value)
            strucXAxis = value
        End Set
    End Property
    Property YAxis
        Get
            YAxis = strucYAxis
        End Get
        Set(ByVal value)
            strucYAxis = value
        End Set
    End Property
    Property ZAxis
        Get
            ZAxis = strucZAxis
        End Get
        Set(ByVal value)
            strucZAxis = value
        End Set
    End Property
    Property Matref
        Get
            Matref = sMatref
        End Get
        Set(ByVal value)
            sMatref = value
        End Set
    End Property

End Class
''' <summary>
''' Each function copies one record into the object passed ByRef and has no return value of its own,
''' so callers read the result from x. Index 0 of sData is never read. A record shorter than the
''' highest index a function reads raises IndexOutOfRangeException partway through, leaving x partly
''' filled.
''' </summary>
Public Class _Assign
    ''' <summary>
    ''' The I-section layout is 1 MemberType, 2 Standard, 3 Catref and SpRef joined by "#!#", 4 to 7
    ''' depth, width, flange and web thickness, 8 and 9 end indices, 10 and 11 offsets, 12 and 13
    ''' releases, 14 to 16 X, Y and Z axes, and 17 Matref; the array needs at least 18 elements.
    ''' </summary>
    Public Function I_Section(ByRef x As _Isection, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        ' Both references come from the same column; SplitToCatref and SplitToSpref each receive
        ' the whole text and the "#!#" delimiter and take their own part.
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        ' Each length is parsed with DecodeDouble and then converted by EncodeLength, so the
        ' stored value is the encoded one, not the raw record value.
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.FlangeThickness = General.EncodeLength(General.DecodeDouble(sData(6)))
        x.Webthickness = General.EncodeLength(General.DecodeDouble(sData(7)))
        x.StartIndex = General.DecodeInt(sData(8))
        x.EndIndex = General.DecodeInt(sData(9))
        x.StartOffset = General.DecodeOffset(sData(10))
        x.EndOffset = General.DecodeOffset(sData(11))
        x.StartRelease = General.DecodeRelease(sData(12))
        x.EndRelease = General.DecodeRelease(sData(13))
        x.XAxis = General.DecodeDirection(sData(14))
        x.YAxis = General.DecodeDirection(sData(15))
        x.ZAxis = General.DecodeDirection(sData(16))
        x.Matref = sData(17)
    End Function
    ''' <summary>
    ''' Channels use exactly the I-section layout, so a change to one layout must be matched here,
    ''' in I_Section and in Tee_Section.
    ''' </summary>
    Public Function Channel_Section(ByRef x As _Channel, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.FlangeThickness = General.EncodeLength(General.DecodeDouble(sData(6)))
        x.Webthickness = General.EncodeLength(General.DecodeDouble(sData(7)))
        x.StartIndex = General.DecodeInt(sData(8))
        x.EndIndex = General.DecodeInt(sData(9))
        x.StartOffset = General.DecodeOffset(sData(10))
        x.EndOffset = General.DecodeOffset(sData(11))
        x.StartRelease = General.DecodeRelease(sData(12))
        x.EndRelease = General.DecodeRelease(sData(13))
        x.XAxis = General.DecodeDirection(sData(14))
        x.YAxis = General.DecodeDirection(sData(15))
        x.ZAxis = General.DecodeDirection(sData(16))
        x.Matref = sData(17)
    End Function
    ''' <summary>
    ''' Angles carry one thickness instead of two, so every later column sits one lower than for an
    ''' I-section: indices at 7 and 8, Matref at 16, needing 17 elements. For example, a record
    ''' whose last element is at index 16 reads fully here but fails at index 17 in I_Section.
    ''' </summary>
    Public Function Angle_Section(ByRef x As _Angle, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.Thickness = General.EncodeLength(General.DecodeDouble(sData(6)))
        x.StartIndex = General.DecodeInt(sData(7))
        x.EndIndex = General.DecodeInt(sData(8))
        x.StartOffset = General.DecodeOffset(sData(9))
        x.EndOffset = General.DecodeOffset(sData(10))
        x.StartRelease = General.DecodeRelease(sData(11))
        x.EndRelease = General.DecodeRelease(sData(12))
        x.XAxis = General.DecodeDirection(sData(13))
        x.YAxis = General.DecodeDirection(sData(14))
        x.ZAxis = General.DecodeDirection(sData(15))
        x.Matref = sData(16)
    End Function
    ''' <summary>
    ''' Tees use the same column layout as I_Section.
    ''' </summary>
    Public Function Tee_Section(ByRef x As _Tee, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.FlangeThickness = General.EncodeLength(General.DecodeDouble(sData(6)))
        x.Webthickness = General.EncodeLength(General.DecodeDouble(sData(7)))
        x.StartIndex = General.DecodeInt(sData(8))
        x.EndIndex = General.DecodeInt(sData(9))
        x.StartOffset = General.DecodeOffset(sData(10))
        x.EndOffset = General.DecodeOffset(sData(11))
        x.StartRelease = General.DecodeRelease(sData(12))
        x.EndRelease = General.DecodeRelease(sData(13))
        x.XAxis = General.DecodeDirection(sData(14))
        x.YAxis = General.DecodeDirection(sData(15))
        x.ZAxis = General.DecodeDirection(sData(16))
        x.Matref = sData(17)
    End Function
    ''' <summary>
    ''' Boxes use the same column layout as Angle_Section, and _Box inherits the angle's fields, so
    ''' no extra properties are needed.
    ''' </summary>
    Public Function Box_Section(ByRef x As _Box, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.Thickness = General.EncodeLength(General.DecodeDouble(sData(6)))
        x.StartIndex = General.DecodeInt(sData(7))
        x.EndIndex = General.DecodeInt(sData(8))
        x.StartOffset = General.DecodeOffset(sData(9))
        x.EndOffset = General.DecodeOffset(sData(10))
        x.StartRelease = General.DecodeRelease(sData(11))
        x.EndRelease = General.DecodeRelease(sData(12))
        x.XAxis = General.DecodeDirection(sData(13))
        x.YAxis = General.DecodeDirection(sData(14))
        x.ZAxis = General.DecodeDirection(sData(15))
        x.Matref = sData(16)
    End Function
    ''' <summary>
    ''' Tubes hold the diameter at 4 and the wall thickness at 5, which shifts the indices to 6 and
    ''' 7 and Matref to 15; 16 elements are needed.
    ''' </summary>
    Public Function Tube_Section(ByRef x As _Tube, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Diameter = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Thickness = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.StartIndex = General.DecodeInt(sData(6))
        x.EndIndex = General.DecodeInt(sData(7))
        x.StartOffset = General.DecodeOffset(sData(8))
        x.EndOffset = General.DecodeOffset(sData(9))
        x.StartRelease = General.DecodeRelease(sData(10))
        x.EndRelease = General.DecodeRelease(sData(11))
        x.XAxis = General.DecodeDirection(sData(12))
        x.YAxis = General.DecodeDirection(sData(13))
        x.ZAxis = General.DecodeDirection(sData(14))
        x.Matref = sData(15)
    End Function
    ''' <summary>
    ''' Only a diameter is read, at 4, so the indices start at 5 and Matref is at 14; 15 elements
    ''' are needed, and Depth, Width and Thickness are left untouched.
    ''' </summary>
    Public Function Circular_Section(ByRef x As _CircularSection, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Diameter = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.StartIndex = General.DecodeInt(sData(5))
        x.EndIndex = General.DecodeInt(sData(6))
        x.StartOffset = General.DecodeOffset(sData(7))
        x.EndOffset = General.DecodeOffset(sData(8))
        x.StartRelease = General.DecodeRelease(sData(9))
        x.EndRelease = General.DecodeRelease(sData(10))
        x.XAxis = General.DecodeDirection(sData(11))
        x.YAxis = General.DecodeDirection(sData(12))
        x.ZAxis = General.DecodeDirection(sData(13))
        x.Matref = sData(14)
    End Function
    ''' <summary>
    ''' Depth and width sit at 4 and 5 with no thickness, so Thickness keeps whatever x already
    ''' held; the indices start at 6 and Matref is at 15.
    ''' </summary>
    Public Function Rectangular_Section(ByRef x As _Rectangle, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        x.Depth = General.EncodeLength(General.DecodeDouble(sData(4)))
        x.Width = General.EncodeLength(General.DecodeDouble(sData(5)))
        x.StartIndex = General.DecodeInt(sData(6))
        x.EndIndex = General.DecodeInt(sData(7))
        x.StartOffset = General.DecodeOffset(sData(8))
        x.EndOffset = General.DecodeOffset(sData(9))
        x.StartRelease = General.DecodeRelease(sData(10))
        x.EndRelease = General.DecodeRelease(sData(11))
        x.XAxis = General.DecodeDirection(sData(12))
        x.YAxis = General.DecodeDirection(sData(13))
        x.ZAxis = General.DecodeDirection(sData(14))
        x.Matref = sData(15)
    End Function
    ''' <summary>
    ''' General sections carry three areas and three moments in columns 4 to 9 in place of
    ''' dimensions, pushing the indices to 10 and 11 and Matref to 19, so 20 elements are needed.
    ''' </summary>
    Public Function General_Section(ByRef x As _GenSection, ByVal sData() As String)
        x.MemberType = sData(1)
        x.Standard = sData(2)
        x.Catref = General.SplitToCatref(sData(3), "#!#")
        x.SpRef = General.SplitToSpref(sData(3), "#!#")
        ' The record stores the areas in the order Ay, Az, Ax, so Ax comes from column 6, not 4;
        ' areas go through EncodeArea rather than EncodeLength.
        x.Ax = General.EncodeArea(General.DecodeDouble(sData(6)))
        x.Ay = General.EncodeArea(General.DecodeDouble(sData(4)))
        x.Az = General.EncodeArea(General.DecodeDouble(sData(5)))
        ' The moments follow the same order, with Iy at 7, Iz at 8 and Ix at 9, each converted by
        ' EncodeMI.
        x.Ix = General.EncodeMI(General.DecodeDouble(sData(9)))
        x.Iy = General.EncodeMI(General.DecodeDouble(sData(7)))
        x.Iz = General.EncodeMI(General.DecodeDouble(sData(8)))
        x.StartIndex = General.DecodeInt(sData(10))
        x.EndIndex = General.DecodeInt(sData(11))
        x.StartOffset = General.DecodeOffset(sData(12))
        x.EndOffset = General.DecodeOffset(sData(13))
        x.StartRelease = General.DecodeRelease(sData(14))
        x.EndRelease = General.DecodeRelease(sData(15))
        x.XAxis = General.DecodeDirection(sData(16))
        x.YAxis = General.DecodeDirection(sData(17))
        x.ZAxis = General.DecodeDirection(sData(18))
        x.Matref = sData(19)
    End Function
End Class
''' <summary>
''' Boxes reuse the angle's Depth, Width and Thickness, which Box_Section fills.
''' </summary>
Public Class _Box
    Inherits _Angle

End Class
''' <summary>
''' Channels add nothing to _Isection; Channel_Section relies on the FlangeThickness and
''' Webthickness it provides.
''' </summary>
Public Class _Channel
    Inherits _Isection

End Class
''' <summary>
''' A tee has every I-section property.
''' </summary>
Public Class _Tee
    Inherits _Isection

End Class
''' <summary>
''' A rectangle reuses the angle's depth and width; its thickness is not used.
''' </summary>
Public Class _Rectangle
    Inherits _Angle

End Class
''' <summary>
''' A circular section adds a diameter to the angle's fields; its depth, width and thickness are
''' not used.
''' </summary>
Public Class _CircularSection
    Inherits _Angle
    ''' <summary>
    ''' Tube_Section and Circular_Section fill this field through EncodeLength; it is 0 on a new
    ''' object until set.
    ''' </summary>
    Dim dDiameter As Double
    ''' <summary>
    ''' Like the base properties, this one is Object-typed and converts to Double on assignment.
    ''' </summary>
    Property Diameter
        Get
            Diameter = dDiameter
        End Get
        Set(ByVal value)
            dDiameter = value
        End Set
    End Property
End Class
''' <summary>
''' A tube is a circular section with the angle's thickness as its wall thickness.
''' </summary>
Public Class _Tube
    Inherits _CircularSection

End Class
