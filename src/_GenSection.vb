''' <summary>
''' Holds the descriptive and geometric data for one section as a passive record: every property
''' writes straight into its private field and reads it back, with no validation and no checks
''' between fields. The properties declare no type, so they are Object-typed. Each setter converts
''' its value to the field's type on assignment, and a value that cannot be converted raises an
''' exception in that setter.
''' </summary>
Public Class _GenSection
    Private sMemberType As String
    Private sStandard As String
    Private sCatref As String
    Private sSpRef As String
    ''' <summary>
    ''' Ix, Iy and Iz share one declaration and are all Double, like the A and D fields below; a
    ''' numeric field that was never set reads back as 0.
    ''' </summary>
    Private dIx, dIy, dIz As Double
    Private dAx As Double
    Private dAy As Double
    Private dAz As Double
    Private dYD As Double
    Private dZD As Double
    Private iStartIndex As Integer
    Private iEndIndex As Integer
    ''' <summary>
    ''' The offset and axis fields hold General types, and their getters return whatever was last
    ''' assigned, or the type's default if nothing was.
    ''' </summary>
    Private strucStartOffset As General.Offset
    Private strucEndOffset As General.Offset
    Private sStartRelease As String
    Private sEndrelease As String
    Private strucXAxis As General._Direction
    Private strucYAxis As General._Direction
    Private strucZAxis As General._Direction
    Private sMatref As String

    ''' <summary>
    ''' String-backed properties store text as given; a number assigned here is kept as its string
    ''' form, such as 12 becoming "12".
    ''' </summary>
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
    ''' <summary>
    ''' Assigning a numeric string such as "3.5" stores 3.5, while a non-numeric string makes this
    ''' setter throw an invalid cast exception.
    ''' </summary>
    Public Property Ax()
        Set(ByVal value)
            dAx = value
        End Set
        Get
            Return dAx
        End Get
    End Property
    Public Property Ay()
        Set(ByVal value)
            dAy = value
        End Set
        Get
            Return dAy
        End Get
    End Property

    Public Property Az()
        Set(ByVal value)
            dAz = value
        End Set
        Get
            Return dAz
        End Get
    End Property

    Public Property Ix()
        Set(ByVal value)
            dIx = value
        End Set
        Get
            Return dIx
        End Get
    End Property
    Public Property Iy()
        Set(ByVal value)
            dIy = value
        End Set
        Get
            Return dIy
        End Get
    End Property
    Public Property Iz()
        Set(ByVal value)
            dIz = value
        End Set
        Get
            Return dIz
        End Get
    End Property
    Public Property YD()
        Set(ByVal value)
            dYD = value
        End Set
        Get
            Return dYD
        End Get
    End Property
    Public Property ZD()
        Set(ByVal value)
            dZD = value
        End Set
        Get
            Return dZD
        End Get
    End Property
    ''' <summary>
    ''' The backing field is an Integer, so a fractional value is rounded on assignment using
    ''' round-half-to-even: 2.5 becomes 2 and 3.5 becomes 4.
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


    ''' <summary>
    ''' The assigned value must convert to General.Offset; any other type fails here instead of when
    ''' the offset is read.
    ''' </summary>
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

    ''' <summary>
    ''' Each axis is stored independently, so nothing keeps X, Y and Z consistent with each other.
    ''' </summary>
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
    ''' Matref is stored as a string like the other reference properties, and an unset value reads
    ''' back as Nothing.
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
