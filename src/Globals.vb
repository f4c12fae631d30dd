Imports Mono.Data.Sqlite
Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' Values the forms and _License read without qualification: the product's names, the licence
''' server, the dialogs, the materials and the three database connections.
''' </summary>
Public Module Globals
    Public Const Product As String = "PD2STPRO"
    Public Const pcode As Integer = 118
    Public Const ProductDesc As String = "Plant Design-to-STAAD.Pro Interface"

    Public License As New _License
    Public units_ins As New Units
    Public material_ins As New DefaultMat
    Public frmabout_ins As New frmAbout
    Public pd2stpro_Ins As New Translator

    ''' <summary>
    ''' The distinct STAAD material names of the materials database, for the Default Material
    ''' dialog; DefaultMatName is used for a member whose Matref is not in that database.
    ''' </summary>
    Public MatList() As String
    Public DefaultMatName As String = "STEEL"

    Public MatConnection As SqliteConnection
    Public StConnection As SqliteConnection
    Public UserConnection As SqliteConnection

    ''' <summary>
    ''' The licence server's host, from the environment variable QUAROTO; "" when it is unset.
    ''' </summary>
    Public ReadOnly Property LicenseServer() As String
        Get
            Return Environ("QUAROTO")
        End Get
    End Property

    Public Sub remove_license()
        License.ReleaseLicense(Product)
    End Sub

    ''' <summary>
    ''' Opens the materials, STAAD section and user section databases beside the program and
    ''' fills MatList.
    ''' </summary>
    Public Sub OpenDatabases()
        MatConnection = OpenDatabase("Material.db")
        StConnection = OpenDatabase("Staad.db")
        UserConnection = OpenDatabase("User.db")
        Dim Names As New List(Of String)
        Using Command As New SqliteCommand("SELECT DISTINCT Material FROM Materials ORDER BY Material", MatConnection)
            Using Reader As SqliteDataReader = Command.ExecuteReader()
                While Reader.Read()
                    Names.Add(Reader.GetString(0))
                End While
            End Using
        End Using
        MatList = Names.ToArray()
    End Sub

    Private Function OpenDatabase(ByVal FileName As String) As SqliteConnection
        OpenDatabase = New SqliteConnection("Data Source=" & IO.Path.Combine(VB6.GetPath(), FileName) & ";FailIfMissing=True")
        OpenDatabase.Open()
    End Function
End Module
