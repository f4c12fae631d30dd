Imports Mono.Data.Sqlite

''' <summary>
''' Translator > PD2STPRO, run through the dialog's own Translate without showing it.
''' </summary>
Public Class TranslatorTests

    ''' <summary>
    ''' Every run uses the same temporary input path and the shared pd2stpro_Ins. The old .std is
    ''' deleted first so that a stale file cannot pass for new output or spoil the no-file check.
    ''' </summary>
    Private Function Run(ByVal ParamArray Records() As String) As String()
        ProgramTests.Start()
        Dim InputFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "pd2stpro-test.txt")
        IO.File.Delete(IO.Path.ChangeExtension(InputFile, ".std"))
        IO.File.WriteAllLines(InputFile, Records)
        Dim Joints, Members As Integer
        Return IO.File.ReadAllLines(pd2stpro_Ins.Translate(InputFile, Joints, Members))
    End Function

    <Fact>
    Public Sub TranslatesEachKindOfMember()
        ' METER divides every millimetre value by 1000, and ALUMINUM makes the material fallback
        ' visible in member 8.
        Unit.Length = "METER"
        Unit.Force = "KNS"
        DefaultMatName = "ALUMINUM"
        ' Zero offsets, no releases, a YAxis of 0 1 0 and /STEEL serve members that need nothing
        ' special.
        Dim Tail As String = ",0 0 0,0 0 0,000000,000000,1 0 0,0 1 0,0 0 1,/STEEL"
        ' The blank fourth record is skipped, yet the NODE after it is still joint 4; /C30 maps to
        ' CONCRETE.
        Dim Output() As String = Run(
            "NODE,0,0,0", "NODE,6000,0,0", "NODE,6000,0,3000", "", "NODE,0,0,3000",
            "ISECTION,BEAM,AMERICAN,/W12X26#!#/SPEC,310,165,9.7,5.8,1,2,0 0 0,0 0 150,000000,000011,1 0 0,0 0 1,0 -1 0,/STEEL",
            "BOX,BEAM,PRISMATIC,/BOX,200,100,10,2,3" & Tail,
            "CHANNEL,BEAM,AMERICAN,/C10X20,254,67,11,7.9,3,4" & Tail,
            "ANGLE,BRACE,AMERICAN,/L40404,102,102,6.4,4,1" & Tail.Replace("/STEEL", "/C30"),
            "TEE,BRACE,AMERICAN,/WT6X13,157,166,10,6,1,3" & Tail,
            "TUBE,BRACE,PRISMATIC,/PIPE,168.3,7.1,2,4" & Tail,
            "CIRCULAR,BRACE,PRISMATIC,/ROD,50,1,2" & Tail,
            "RECTANGLE,BEAM,PRISMATIC,/BAR,100,50,2,3" & Tail.Replace("/STEEL", "/UNKNOWN"),
            "GENERAL,BEAM,PRISMATIC,/GEN,2000,3000,5000,1000000,2000000,3000000,3,4" & Tail)
        ' Restored before the assertion so that a failure does not leave ALUMINUM behind.
        DefaultMatName = "STEEL"
        ' Member 3 runs from joint 3 to joint 4 along -X, so y0 = (0,-1,0), and a YAxis of (0,1,0)
        ' gives Atan2(0,-1) = 180. Vertical members 2 and 4 have y0 equal to their YAxis, so they
        ' get no BETA line.
        Assert.Equal(New String() {"STAAD SPACE", "SET Z UP", "UNIT METER KNS",
            "JOINT COORDINATES", "1 0 0 0", "2 6 0 0", "3 6 0 3", "4 0 0 3",
            "MEMBER INCIDENCES", "1 1 2", "2 2 3", "3 3 4", "4 4 1", "5 1 3", "6 2 4", "7 1 2", "8 2 3", "9 3 4",
            "MEMBER PROPERTY AMERICAN", "1 TABLE ST W12X26", "3 TABLE ST C10X20", "4 TABLE ST L40404", "5 TABLE ST WT6X13",
            "MEMBER PROPERTY PRISMATIC", "2 TABLE ST TUBE DT 0.2 WT 0.1 TH 0.01", "6 TABLE ST PIPE OD 0.1683 ID 0.1541",
            "7 PRIS YD 0.05", "8 PRIS YD 0.1 ZD 0.05", "9 PRIS AX 0.005 AY 0.002 AZ 0.003 IX 3E-06 IY 1E-06 IZ 2E-06",
            "MEMBER OFFSET", "1 END 0 0 0.15", "MEMBER RELEASE", "1 END MY MZ",
            "CONSTANTS", "MATERIAL STEEL MEMB 1", "MATERIAL STEEL MEMB 2", "MATERIAL STEEL MEMB 3", "MATERIAL CONCRETE MEMB 4",
            "MATERIAL STEEL MEMB 5", "MATERIAL STEEL MEMB 6", "MATERIAL STEEL MEMB 7", "MATERIAL ALUMINUM MEMB 8", "MATERIAL STEEL MEMB 9",
            "BETA 90 MEMB 1", "BETA 180 MEMB 3", "BETA 180 MEMB 6", "BETA 180 MEMB 9", "FINISH"}, Output)
    End Sub

    <Fact>
    Public Sub LooksInTheUserTableFirst()
        ProgramTests.Start()
        ' These rows shadow the section database, so /W12X26 must come out as W12X35. The Finally
        ' block empties the user table again afterwards.
        Dim Insert As New SqliteCommand("INSERT INTO Sections VALUES ('/MYBEAM', 'ST W14X30'), ('/W12X26', 'ST W12X35')", UserConnection)
        Insert.ExecuteNonQuery()
        Try
            Dim Output() As String = Run("NODE,0,0,0", "NODE,0,0,3000",
                "ISECTION,COLUMN,AMERICAN,/MYBEAM,0,0,0,0,1,2,0 0 0,0 0 0,100000,000000,0 0 1,-1 0 0,0 1 0,/STEEL",
                "ISECTION,COLUMN,AMERICAN,/W12X26,0,0,0,0,1,2,0 0 0,0 0 0,000000,000000,0 0 1,1 0 0,0 1 0,/STEEL")
            Assert.Contains("1 TABLE ST W14X30", Output)
            Assert.Contains("2 TABLE ST W12X35", Output)
            ' Vertical members measure beta from global +Y.
            Assert.Contains("BETA 90 MEMB 1", Output)
            Assert.Contains("BETA -90 MEMB 2", Output)
            ' The flags 100000 release FX at the start of member 1.
            Assert.Contains("1 START FX", Output)
        Finally
            Dim Delete As New SqliteCommand("DELETE FROM Sections", UserConnection)
            Delete.ExecuteNonQuery()
        End Try
    End Sub

    <Fact>
    Public Sub ReportsWhatItCannotReadAndWritesNothing()
        Dim Member As String = ",BEAM,AMERICAN,/NOWHERE,0,0,0,0,1,2,0 0 0,0 0 0,000000,000000,1 0 0,0 1 0,0 0 1,/STEEL"
        ' /NOWHERE is in neither section table, so PropertyText throws after all the records have
        ' been read.
        Dim e As Exception = Assert.Throws(Of ApplicationException)(Function() Run("NODE,0,0,0", "NODE,1000,0,0", "ISECTION" & Member))
        Assert.Contains("/NOWHERE", e.Message)
        e = Assert.Throws(Of ApplicationException)(Function() Run("NODE,0,0,0", "BEAM" & Member))
        Assert.Contains("line 2", e.Message)
        ' A NODE with only two coordinates fails on its missing third field.
        e = Assert.Throws(Of ApplicationException)(Function() Run("NODE,0,0"))
        Assert.Contains("line 1", e.Message)
        ' None of the failed runs may leave an output file.
        Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetTempPath(), "pd2stpro-test.std")))
        ' An empty path is refused before anything is read.
        Assert.Throws(Of ApplicationException)(Function() pd2stpro_Ins.Translate("", 0, 0))
    End Sub
End Class
