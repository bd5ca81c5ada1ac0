Imports CalneLor
Imports VposJournal

Public Class VppDumpTests

    Private Shared ReadOnly SampleDump As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "vpp", "sample.vpd")

    Private Shared Function WriteDump(ByVal Text As String) As String
        Dim FileName As String = Path.GetTempFileName()
        File.WriteAllText(FileName, Text)
        Return FileName
    End Function

    <Fact>
    Public Sub DumpDialogCountsRecordsAndEachButtonExportsItsJournalForJournalFile()
        Dim frm As New frmOpenDump(SampleDump)
        frm.Show()
        Assert.Equal("Journal Records: 12", frm.GroupBox1.Text)
        Assert.Equal("Journal in Net Records: 3", frm.GroupBox2.Text)
        Assert.Equal("Event Journal Records: 2", frm.GroupBox3.Text)

        Dim ExportFiles As New List(Of String)
        For Each DumpButton In {frm.Button1, frm.Button2, frm.Button3}
            frm.Show()
            DumpButton.PerformClick()
            ExportFiles.Add(frm.ExportFileName)
        Next
        Assert.Equal("0,0,1,1;22,01.01.99;23,00:01;10,0;11,Dump-Export Journal in Net", File.ReadLines(ExportFiles(1)).First)
        Assert.Equal("10,2,36901,2;36902,1;36001,1;36003,1;36005,2;36006,2a", File.ReadLines(ExportFiles(2)).Last)

        ' The lines JournalFile reads: date/time fields as dd.MM.yy/HH:mm:ss, and the continuation
        ' record joined to the record before it.
        Assert.Equal("10,1,61901,1;61902,1;61001,02.05.24/08:15:01;61002,17;61003,3", File.ReadLines(ExportFiles(0)).ElementAt(1))
        Assert.Equal("10,4,82901,4;82902,1;82001,1;82002,Gutschein für Frau Müller", File.ReadLines(ExportFiles(0)).ElementAt(4))
    End Sub

    <Fact>
    Public Sub VppWrapperGivesTableNamesAndFormsOfTheLoadedDump()
        Dim Vpp As New VppWrapper
        Vpp.ToString()
        Assert.True(Vpp.LoadDump(SampleDump), Vpp.StatusText)
        Assert.Equal("4.2.1.0", Vpp.VppVersion)
        Assert.Equal("Journal im Netz", Vpp.GetTableName(VppWrapper.TableName.tblJournalInNet, VppWrapper.LanguageName.German))
        Assert.Equal("Event journal", Vpp.GetTableName(VppWrapper.TableName.tblEventJournal, VppWrapper.LanguageName.English))

        ' Form 50 lists name and value of each field, the name indented by its data type.
        Assert.True(Vpp.LoadForm(50))
        Assert.Equal("Form: Configuration", Vpp.StatusText)
        Assert.Equal({"-Location", "Filiale Nord"}, Vpp.FormData.Rows(0).ItemArray)
        Assert.Equal({"---Terminal", "3"}, Vpp.FormData.Rows(1).ItemArray)

        ' A reference form of the module itself: one column per field, one row per record.
        Assert.True(Vpp.LoadForm(316))
        Assert.Equal({"Number (1)", "Group (2)", "Text (3)"}, Vpp.FormData.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({"7", "3", "Change not allowed"}, Vpp.FormData.Rows(6).ItemArray)
        Assert.False(Vpp.LoadForm(317))
        Assert.Equal("Error: loading form", Vpp.StatusText)

        ' A journal record with more fields than the export layout, first in its table and a
        ' continuation, which the conversion cannot join to a record before it.
        Assert.True(Vpp.LoadDump(WriteDump("VPOSDUMP" & vbNewLine & "TABLE 49 10 Journal|Journal" & vbNewLine & "PLANE 1" & vbNewLine & "REC N:0|N:0|N:82" & Replace(Space(21), " ", "|T:x"))))
        Assert.True(Vpp.LoadTable(VppWrapper.TableName.tblJournal), Vpp.StatusText)
        Assert.False(Vpp.ExportJournalTable(VppWrapper.TableName.tblJournal, Path.GetTempFileName()))
    End Sub

    <Fact>
    Public Sub LoadDumpRefusesWithoutLicenseAndReportsTheModulesErrorCode()
        Dim Vpp As New VppWrapper
        Assert.False(Vpp.LoadDump(SampleDump))
        Assert.Equal("License Error!", Vpp.StatusText)

        Vpp.ToString()
        Dim NoDump As String = WriteDump("0,0,1,1;22,01.01.99" & vbNewLine)
        Assert.False(Vpp.LoadDump(NoDump))
        Assert.Equal("Error: loading dump (3)", Vpp.StatusText)
        Assert.False(Vpp.DumpFileLoaded)
        Assert.False(Vpp.LoadDump(NoDump & ".missing"))
        Assert.Equal("Error: loading dump (2)", Vpp.StatusText)
    End Sub

    <Fact>
    Public Sub HeaderVersionComparesTheVersionThatWroteTheDump()
        Dim Header As New HeaderVersion(SampleDump)
        Assert.Equal("4.2.1.0", Header.InfoText)
        Assert.True(Header.CompareInfo("4.2.1.0"))
        Assert.False(Header.CompareInfo("4.2.0.0"))

        ' A file without a version line matches no module, not even one whose version is unknown.
        Dim NoVersion As New HeaderVersion(WriteDump("VPOSDUMP" & vbNewLine))
        Assert.Equal("", NoVersion.InfoText)
        Assert.False(NoVersion.CompareInfo(""))
    End Sub

End Class
