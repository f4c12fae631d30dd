''' <summary>
''' Holds one member's descriptive and geometric data as plain fields, each behind a read/write
''' property that has no validation or side effects. Every property is declared without an As
''' clause, so it is typed Object. Callers pass and receive Object values, and each setter relies on
''' implicit conversion to its field's declared type, so a value that cannot convert fails inside
''' the setter. No property reads another, so they can be set in any order. Unset string fields stay
''' Nothing and numeric fields stay zero.
''' </summary>
Public Class _Isection

    Private sMemberType As String
    Private sStandard As String
    Private sCatref As String  '//catalog ref
    Private sSpRef As String
    Private sStaadSection As String

    ''' <summary>
    ''' These four dimensions are stored as Double, so the setters accept any convertible value: a
    ''' numeric string such as "300" becomes 300.0, while "abc" throws an InvalidCastException.
    ''' </summary>
    Private dDepth As Double
    Private dWidth As Double
    Private dFlangeThickness As Double
    Private dWebThickness As Double
    ''' <summary>
    ''' These indexes are Integer, so a fractional value passed through the Object property is
    ''' rounded, not truncated, using banker's rounding: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private iStartIndex As Integer
    Private iEndIndex As Integer
    ''' <summary>
    ''' Release values are kept as free text, and this class checks none of their content.
    ''' </summary>
    Private sStartRelease As String
    Private sEndrelease As String

    Private sMatref As String

    ''' <summary>
    ''' The end offsets and axis directions are held as General types whose contents are not used
    ''' here; the properties hand back whatever was last assigned.
    ''' </summary>
    Private strucStartOffset As General.Offset
    Private strucEndOffset As General.Offset

    Private strucXAxis As General._Direction
    Private strucYAxis As General._Direction
    Private strucZAxis As General._Direction

    Public Property MemberType()
        Set(ByVal value)
            sMemberType = value
        End Set

        Get
            Return sMemberType
        End Get
    End Property
    Public Property Standard()
        Set(ByVal value)
            sStandard = value
        End Set

        Get
            Return sStandard
        End Get
    End Property
    Public Property Catref()
        Set(ByVal value)
            sCatref = value
        End Set

        Get
            Return sCatref
        End Get
    End Property
    Public Property SpRef()
        Set(ByVal value)
            sSpRef = value
        End Set

        Get
            Return sSpRef
        End Get
    End Property
    Public Property StaadSection()
        Set(ByVal value)
            sStaadSection = value
        End Set

        Get
            Return sStaadSection
        End Get
    End Property
    Public Property Width()
        Set(ByVal value)
            dWidth = value
        End Set

        Get
            Return dWidth
        End Get
    End Property
    Public Property Depth()
        Set(ByVal value)
            dDepth = value
        End Set

        Get
            Return dDepth
        End Get
    End Property
    Public Property FlangeThickness()
        Set(ByVal value)
            dFlangeThickness = value
        End Set

        Get
            Return dFlangeThickness
        End Get
    End Property
    Public Property Webthickness()
        Set(ByVal value)
            dWebThickness = value
        End Set

        Get
            Return dWebThickness
        End Get
    End Property
    ''' <summary>
    ''' Nothing here ties StartIndex to EndIndex, so equal or reversed values are stored unchanged.
    ''' </summary>
    Public Property StartIndex()
        Set(ByVal value)
            iStartIndex = value
        End Set

        Get
            Return iStartIndex
        End Get
    End Property
    Public Property EndIndex()
        Set(ByVal value)
            iEndIndex = value
        End Set

        Get
            Return iEndIndex
        End Get
    End Property
    Public Property StartOffset()
        Set(ByVal value)
            strucStartOffset = value
        End Set

        Get
            Return strucStartOffset
        End Get
    End Property
    Public Property EndOffset()
        Set(ByVal value)
            strucEndOffset = value
        End Set

        Get
            Return strucEndOffset
        End Get
    End Property
    Public Property StartRelease()
        Set(ByVal value)
            sStartRelease = value
        End Set

        Get
            Return sStartRelease
        End Get
    End Property
    Public Property EndRelease()
        Set(ByVal value)
            sEndrelease = value
        End Set

        Get
            Return sEndrelease
        End Get
    End Property
    Public Property XAxis()
        Set(ByVal value)
            strucXAxis = value
        End Set

        Get
            Return strucXAxis
        End Get
    End Property
    Public Property YAxis()
        Set(ByVal value)
            strucYAxis = value
        End Set

        Get
            Return strucYAxis
        End Get
    End Property
    Public Property ZAxis()
        Set(ByVal value)
            strucZAxis = value
        End Set

        Get
            Return strucZAxis
        End Get
    End Property
    ''' <summary>
    ''' Like the other string fields, Matref returns Nothing until it is assigned.
    ''' </summary>
    Public Property Matref()
        Set(ByVal value)
            sMatref = value
        End Set

        Get
            Return sMatref
        End Get
    End Property


End Class
