<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start, the Options dialogs, and the rules of General and _Assign.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Opens the databases once, as the program's start does.
    ''' </summary>
    Friend Shared Sub Start()
        ' OpenDatabases sets MatConnection, so only the first caller opens the three shared
        ' connections. The assembly attribute turns off parallel tests because every test shares
        ' these module-level globals.
        If MatConnection Is Nothing Then OpenDatabases()
    End Sub

    <Fact>
    Public Sub StartOpensTheDatabasesAndListsTheMaterials()
        Start()
        ' The materials database must hold exactly these three distinct names, and ORDER BY
        ' returns them sorted.
        Assert.Equal(New String() {"ALUMINUM", "CONCRETE", "STEEL"}, MatList)
        Assert.Equal(Data.ConnectionState.Open, StConnection.State)
        Assert.Equal(Data.ConnectionState.Open, UserConnection.State)
    End Sub

    <Fact>
    Public Sub UnitsDialogShowsAndSetsTheUnits()
        ' These are set before the dialog opens so that its length box starts from CM.
        Unit.Length = "CM"
        Unit.Force = "KNS"
        Using f As New Units
            f.Show()
            Assert.Equal("CM", f.Lunits.Text)
            f.Lunits.SelectedItem = "FEET"
            f.Funits.SelectedItem = "KIP"
        End Using
        ' These are checked after the dialog is disposed, so the selections must already have
        ' reached the module-level Unit.
        Assert.Equal("FEET", Unit.Length)
        Assert.Equal("KIP", Unit.Force)
    End Sub

    <Fact>
    Public Sub DefaultMaterialDialogListsTheMaterialsAndSetsTheDefault()
        Start()
        Using f As New DefaultMat
            f.Show()
            Assert.Equal(MatList, f.Material.Items.Cast(Of String)())
            f.Material.SelectedItem = "CONCRETE"
        End Using
        Assert.Equal("CONCRETE", DefaultMatName)
        ' Restored so that later tests still fall back to STEEL.
        DefaultMatName = "STEEL"
    End Sub

    <Fact>
    Public Sub SplitsCatalogueAndSpecReferences()
        Assert.Equal("/W12X26", SplitToCatref("/W12X26#!#/SPEC", "#!#"))
        Assert.Equal("/SPEC", SplitToSpref("/W12X26#!#/SPEC", "#!#"))
        ' Without the separator, the catalogue part is the whole text.
        Assert.Equal("/W12X26", SplitToCatref("/W12X26", "#!#"))
        Assert.Equal("", SplitToSpref("/W12X26", "#!#"))
    End Sub

    <Fact>
    Public Sub EncodesLengthsAreasAndMomentsInTheUnit()
        ' Each pair is a unit word and the millimetres in one such unit. Scaling by that number,
        ' its square and its fourth power must come back to 2, 3 and 5: for example, 609.6 mm in
        ' FEET is 2.
        For Each c In {("MMS", 1.0), ("CM", 10.0), ("DME", 100.0), ("METER", 1000.0), ("KM", 1000000.0), ("INCHES", 25.4), ("FEET", 304.8)}
            Unit.Length = c.Item1
            Assert.Equal(2.0, EncodeLength(2 * c.Item2), 9)
            Assert.Equal(3.0, EncodeArea(3 * c.Item2 ^ 2), 9)
            Assert.Equal(5.0, EncodeMI(5 * c.Item2 ^ 4), 9)
        Next
    End Sub

    <Fact>
    Public Sub DecodesOffsetsDirectionsAndReleases()
        Unit.Length = "CM"
        ' CM multiplies by 0.1, so 10 -20 35 mm become 1 -2 3.5; directions are not scaled.
        Dim o As General.Offset = DecodeOffset("10 -20 35")
        Assert.Equal({1.0, -2.0, 3.5}, {o.X, o.Y, o.Z})
        Dim d As General._Direction = DecodeDirection("0 -1 0.5")
        Assert.Equal({0.0, -1.0, 0.5}, {d.X, d.Y, d.Z})
        ' Flags five and six stand for MY and MZ.
        Assert.Equal("MY MZ", DecodeRelease("000011"))
        Assert.Equal("FX MX", DecodeRelease("100100"))
        Assert.Equal("", DecodeRelease("000000"))
    End Sub

    <Fact>
    Public Sub AssignReadsEachLayout()
        Unit.Length = "MMS"
        Dim a As New _Assign
        ' After the dimensions the tail holds the start and end joints, the start and end offsets,
        ' the start and end release flags, three axis vectors and Matref.
        Dim Tail As String = ",3,4,0 0 0,0 0 0,000000,000011,1 0 0,0 1 0,0 0 1,/MAT"
        ' I-section, channel and tee: depth, width, flange and web thickness
        Dim t As New _Tee
        ' The #!# separator splits Catref from SpRef.
        a.Tee_Section(t, ("TEE,BEAM,STD,/CAT#!#/SP,1,2,5,6" & Tail).Split(","c))
        Assert.Equal({"/CAT", "/SP", "MY MZ", "/MAT"}, {t.Catref, t.SpRef, t.EndRelease, t.Matref})
        Assert.Equal({5.0, 6.0, 3, 4, 1.0}, {t.FlangeThickness, t.Webthickness, t.StartIndex, t.EndIndex, t.ZAxis.Z})
        ' Angle and box: depth, width, thickness
        Dim b As New _Box
        a.Box_Section(b, ("BOX,BEAM,STD,/CAT,1,2,5" & Tail).Split(","c))
        Assert.Equal({5.0, 3, 4, 1.0}, {b.Thickness, b.StartIndex, b.EndIndex, b.ZAxis.Z})
        Assert.Equal("/MAT", b.Matref)
        ' Tube and rectangle: two dimensions
        Dim u As New _Tube
        a.Tube_Section(u, ("TUBE,BEAM,STD,/CAT,1,2" & Tail).Split(","c))
        Assert.Equal({1.0, 2.0, 3, 4, 1.0}, {u.Diameter, u.Thickness, u.StartIndex, u.EndIndex, u.ZAxis.Z})
        Assert.Equal("/MAT", u.Matref)
        ' Circular section: one dimension
        Dim c As New _CircularSection
        a.Circular_Section(c, ("CIRCULAR,BEAM,STD,/CAT,1" & Tail).Split(","c))
        Assert.Equal({1.0, 3, 4, 1.0}, {c.Diameter, c.StartIndex, c.EndIndex, c.ZAxis.Z})
        Assert.Equal("/MAT", c.Matref)
        ' General section: Ay, Az, Ax, Iy, Iz, Ix
        Dim g As New _GenSection
        a.General_Section(g, ("GENERAL,BEAM,STD,/CAT,1,2,5,6,7,8" & Tail).Split(","c))
        ' Ax is the record's third dimension and Ix its sixth, so they read 5 and 8.
        Assert.Equal({5.0, 1.0, 2.0, 8.0, 6.0, 7.0, 3, 4, 1.0}, {g.Ax, g.Ay, g.Az, g.Ix, g.Iy, g.Iz, g.StartIndex, g.EndIndex, g.ZAxis.Z})
        Assert.Equal("/MAT", g.Matref)
    End Sub
End Class
