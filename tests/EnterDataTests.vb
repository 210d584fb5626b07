''' <summary>
''' Enter Data: filepath1.load_project reads the model and design files and runs the loaders, as
''' the dialog's Load button does. The shared samples lie in ../shared/samples beside the
''' repository root. The tests start behind the licence check by setting kamya themselves.
''' </summary>
Public Class EnterDataTests
    Private Shared Sub load(ByVal version As Integer, ByVal e2k As String, ByVal frame As String)
        [structure].My.MyProject.Forms.mainform.kamya = True
        Dim f As filepath1 = [structure].My.MyProject.Forms.filepath1
        f.ListLog.Items.Clear()
        ' A new project starts in a new process (mainform restarts the program); the loaders
        ' expect these tables empty.
        For Each t As Array In {LineAssign, ColumnLine, BeamLine, Floor}
            Array.Clear(t, 0, t.Length)
        Next
        f.combo_etabsversion.SelectedIndex = version
        Assert.True(f.load_project(RepoFile(e2k), RepoFile(frame), ""))
        Assert.Contains("Number of floors:2", f.ListLog.Items.Cast(Of String))
        Assert.Equal(3, _Data.nStory)
        Assert.Equal("600", _Data.Story_name_withref(1, 3))
        Assert.Equal(8, _Data.nCol)
        Assert.Equal(8, _Data.nBeam)
        Assert.Equal(2, _Data.nFloor)
        ' Column C1 of STORY1 on grids A/1, its section and the largest design area.
        Assert.Equal({"C1", "STORY1", "C50X50", "A", "1", "50", "2", "31.5"},
                     {ColumnLine(5, 1), ColumnLine(5, 2), ColumnLine(5, 3), ColumnLine(5, 11), ColumnLine(5, 12), ColumnLine(5, 15), ColumnLine(5, 21), ColumnLine(5, 27)})
        ' Beam B2 of STORY2 from grid B/1 to B/2: section 50 x 40, length 400, top and bottom areas.
        Assert.Equal({"B2", "B40X50", "B", "1", "2", "50", "40", "400", "9.5", "4.8"},
                     {BeamLine(2, 1), BeamLine(2, 3), BeamLine(2, 11), BeamLine(2, 12), BeamLine(2, 14), BeamLine(2, 17), BeamLine(2, 18), BeamLine(2, 21), BeamLine(2, 24), BeamLine(2, 27)})
        ' Slab F1 of STORY1: 15 thick, centroid (250, 200).
        Assert.Equal({"F1", "STORY1", "SLAB15", "15", "250", "200"},
                     {Floor(2, 1), Floor(2, 2), Floor(2, 3), Floor(2, 8), Floor(2, 18), Floor(2, 19)})
    End Sub

    <Fact>
    Public Sub Etabs9ModelWithFrameDesignText()
        load(0, "../shared/samples/model.e2k", "../shared/samples/model_frame.txt")
        Assert.False(_Data.Etabs2013)
        Assert.Equal("DESIGN", ColumnLine(5, 22))
        Assert.Equal("0.061", BeamLine(2, 30))
        ' The About box's property grid strips the status prefixes.
        Dim p As New [structure].propertygrid
        Assert.Equal(" 9.7.4", p.EtabsVersion)
        Assert.Equal("KGF-CM", p.Unit)
    End Sub

    ''' <summary>
    ''' 2013 layout: the model's concrete sections give cover plus bar sizes from areas, and the
    ''' design text is in the layout the library's converter writes. The model writes grid 2 as
    ''' COORD 400.0, the same place as the points at 400, so the beams ending there are on grid 2.
    ''' </summary>
    <Fact>
    Public Sub Etabs2013ModelWithConvertedDesignText()
        load(1, "tests/data/model2013.e2k", "../shared/samples/model_frame_converter_style.txt")
        Assert.True(_Data.Etabs2013)
        Assert.Equal("6", ColumnLine(5, 20))
        Assert.Equal("2", BeamLine(3, 12))
        Assert.Equal("Code: ACI 318-14", [structure].My.MyProject.Forms.mainform.ToolStripStatusLabel5.Text)
    End Sub

    <Fact>
    Public Sub MissingDesignFileIsLoggedAndNothingLoads()
        Dim f As filepath1 = [structure].My.MyProject.Forms.filepath1
        _Data.Ne2k = 0
        Assert.False(f.load_project(RepoFile("../shared/samples/model.e2k"), RepoFile("tests/data/no_such_frame.txt"), ""))
        Assert.Equal("File not found: " & RepoFile("tests/data/no_such_frame.txt"), f.ListLog.Items(f.ListLog.Items.Count - 1))
        Assert.Equal(0, _Data.Ne2k)
    End Sub
End Class
