''' <summary>
''' Checks where a session is filed: in a folder named Part_ plus the typed number, under the folder
''' given as a "/" argument or else beside the part program, holding the part program and its .aln
''' alignments. An empty or already used number keeps the window open after a message, and Cancel
''' ends without writing anything.
''' </summary>
Public Class SaveSessionTests
    <Fact>
    Public Sub FilesThePartProgramAndItsAlignmentsUnderTheRootArgument()
        Using mRun As New Session()
            Dim mRoot As String = Path.Combine(mRun.Home, "sessions")
            Directory.CreateDirectory(mRoot)
            ' The .txt file must stay behind while the alignments are copied; each file holds its
            ' own name, so the content check below shows which file arrived.
            For Each mName As String In {"A1.aln", "A2.aln", "notes.txt"}
                File.WriteAllText(Path.Combine(mRun.Parts, mName), mName)
            Next
            ' Quoted so that the backslashes reach the program as typed.
            mRun.Start("'/" & mRoot.Replace("/", "\") & "'")
            mRun.TypePartNumber("42")
            mRun.Click("^&Save session$")
            Assert.True(mRun.Ended())
            Dim mTarget As String = Path.Combine(mRoot, "Part_42")
            ' Sorted, since the order of directory entries is not fixed.
            Assert.Equal({"A1.aln", "A2.aln", "P1.prg"}, Directory.GetFileSystemEntries(mTarget).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            Assert.Equal("A2.aln", File.ReadAllText(Path.Combine(mTarget, "A2.aln")))
        End Using
    End Sub

    <Fact>
    Public Sub FilesUnderThePartProgramsFolderWithoutAnArgument()
        Using mRun As New Session()
            mRun.Start()
            mRun.TypePartNumber("7")
            mRun.Click("^&Save session$")
            Assert.True(mRun.Ended())
            Assert.Equal("PART PROGRAM" & vbLf, File.ReadAllText(Path.Combine(mRun.Parts, "Part_7", "P1.prg")))
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyOrUsedPartNumberKeepsTheWindowAndWritesNothing()
        Using mRun As New Session()
            Dim mUsed As String = Path.Combine(mRun.Parts, "Part_3")
            Directory.CreateDirectory(mUsed)
            mRun.Start()
            ' With no number typed, Save shows a message whose OK must be clicked before going on.
            mRun.Click("^&Save session$")
            mRun.Click("^OK$")
            mRun.TypePartNumber("3")
            mRun.Click("^&Save session$")
            mRun.Click("^OK$")
            Assert.True(mRun.Visible("^Save Session$"))
            ' Neither attempt may create a folder or write into the used one.
            Assert.Equal({mUsed}, Directory.GetDirectories(mRun.Parts))
            Assert.Empty(Directory.GetFileSystemEntries(mUsed))
        End Using
    End Sub

    <Fact>
    Public Sub CancelEndsAndWritesNothing()
        Using mRun As New Session()
            mRun.Start()
            mRun.TypePartNumber("9")
            mRun.Click("^&Cancel$")
            Assert.True(mRun.Ended())
            Assert.Equal({mRun.PartProgram}, Directory.GetFileSystemEntries(mRun.Parts))
        End Using
    End Sub
End Class
