Imports [structure].My.MyProject

Public Class ConverterTests
    Private Shared ReadOnly Samples As String = RepoFile("../shared/samples")
    Private Shared ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "converter_tests")).FullName

    ''' <summary>Runs a step that ends with a message box, closes the box as the user would, and
    ''' returns the number of boxes shown.</summary>
    Private Shared Function CloseMessages(ByVal stepRun As Action) As Integer
        Dim shown As Integer = 0
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name.Contains("MessageBox") Then shown += 1 : f.Close() : Exit For
                               Next
                           End Sub
        t.Start()
        stepRun()
        t.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub SapModelConvertsToTheFilesEnterDataLoads()
        Forms.mainform.kamya = True
        ' The converted model is loaded as ETABS 9.x, the choice Enter Data would be given.
        Etabs2013 = False
        ' The lines as sap_to_etabs.Button6 leaves them, then what Button3 runs.
        Dim s2k = File.ReadAllLines(Path.Combine(Samples, "frame.s2k"))
        s2k.CopyTo(S2kL, 0)
        Ns2k = s2k.Length
        Forms.sap_to_etabs.txtsavepath.Text = Work
        sap_s2k_to_e2k()
        sap_s2k_to_txt()

        Dim e2k = File.ReadAllLines(Path.Combine(Work, "ECD_temp.e2k"))
        Array.Clear(E2kL, 0, E2kL.Length)
        e2k.CopyTo(E2kL, 0)
        Ne2k = e2k.Length - 1
        Dim txt = File.ReadAllLines(Path.Combine(Work, "ECD_temp.txt"))
        Array.Clear(TxtL, 0, TxtL.Length)
        txt.CopyTo(TxtL, 0)
        Ntxt = txt.Length - 1
        load_line_assignment()
        design1_load_data()

        Assert.Equal({"STORY2", "STORY1", "BASE"}, {Story_name(1, 1), Story_name(2, 1), Story_name(3, 1)})
        Assert.Equal({3, 8, 8}, {nStory, nCol, nBeam})
        ' Column C5 on STORY2: section, grids, size, bars 3 x 3 of 2 cm, design As from the text.
        Assert.Equal({"C5", "STORY2", "C50X50", "A", "1", "50", "3", "3", "2", "DESIGN", "25"},
                     {1, 2, 3, 11, 12, 15, 17, 18, 21, 22, 27}.Select(Function(k) ColumnLine(1, k)))
        ' Beam B9 on STORY1: section, length, and top / bottom As from the last table of the file.
        Assert.Equal({"B9", "STORY1", "B40X50", "500", "9.5", "3.6"}, {1, 2, 3, 21, 24, 25}.Select(Function(k) BeamLine(1, k)))
    End Sub

    <Fact>
    Public Sub AModelWithoutBeamSectionsWritesNoBeamSection()
        Dim s2k = File.ReadAllLines(Path.Combine(Samples, "frame.s2k")).Where(Function(l) Not l.Contains("CONCRETE BEAM") And Not l.Contains("TopCover=")).ToArray()
        Array.Clear(S2kL, 0, S2kL.Length)
        s2k.CopyTo(S2kL, 0)
        Ns2k = s2k.Length
        Forms.sap_to_etabs.txtsavepath.Text = Work
        sap_s2k_to_e2k()
        Dim sections = File.ReadAllLines(Path.Combine(Work, "ECD_temp.e2k")).Where(Function(l) l.Contains("CONCRETESECTION"))
        Assert.Single(sections)
        Assert.Contains("TYPE  ""COLUMN""", sections(0))
    End Sub

    ''' <summary>Opens merge_output with the three paths as its Select buttons leave them.</summary>
    Private Shared Function MergeForm(ByVal file1 As String, ByVal file2 As String, ByVal folder As String) As merge_output
        Dim m = Forms.merge_output
        m.Show()
        For Each f In {"strFileName1", "strFileName2", "strsavepath"}.Zip({file1, file2, folder}, Function(n, v) Tuple.Create(n, v))
            GetType(merge_output).GetField(f.Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(m, f.Item2)
        Next
        Return m
    End Function

    <Fact>
    Public Sub MergeKeepsTheLargerValueFieldByField()
        Dim title = " C O N C R E T E   C O L U M N   D E S I G N   O U T P U T"
        File.WriteAllLines(Path.Combine(Work, "frame100.txt"), {title, "  STORY2  C1  C50X50  0  25.000  DCON2  0.042  DCON2"})
        File.WriteAllLines(Path.Combine(Work, "frame25.txt"), {title, "  STORY2  C1  C50X50  0  31.500  DCON5  0.030  DCON5"})
        Dim m = MergeForm(Path.Combine(Work, "frame100.txt"), Path.Combine(Work, "frame25.txt"), Work)
        ' A second merge in the same sitting writes the same file.
        For run = 1 To 2
            Assert.Equal(1, CloseMessages(Sub() m.Button4.PerformClick()))
        Next
        m.Close()

        Dim merged = File.ReadAllLines(Path.Combine(Work, "ECD-merge_frame100.txt"))
        Assert.Equal(title, merged(0))
        Assert.Equal(" STORY2 C1 C50X50 0 31.5 DCON2 0.042 DCON2", merged(1))
    End Sub

    <Fact>
    Public Sub MergeWithAFileMissingSaysSoAndWritesNothing()
        Dim m = MergeForm("", "", "")
        Assert.Equal(1, CloseMessages(Sub() m.Button4.PerformClick()))
        Assert.True(m.Button4.Enabled)
        Assert.False(m.UseWaitCursor)
        ' The save folder chosen after a cancelled file choice: the folder dialog comes up.
        m.OpenFileDialog1.FileName = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).Close()
        t.Start()
        m.Button3.PerformClick()
        t.Stop()
        m.Close()
        ' A second file that cannot be read: its error alone, and no merged file.
        File.WriteAllLines(Path.Combine(Work, "alone.txt"), {"  STORY2  C1  C50X50  0  25.000"})
        File.Delete(Path.Combine(Work, "ECD-merge_alone.txt"))
        m = MergeForm(Path.Combine(Work, "alone.txt"), Path.Combine(Work, "missing.txt"), Work)
        Assert.Equal(1, CloseMessages(Sub() m.Button4.PerformClick()))
        Assert.False(File.Exists(Path.Combine(Work, "ECD-merge_alone.txt")))
        m.Close()
    End Sub
End Class
