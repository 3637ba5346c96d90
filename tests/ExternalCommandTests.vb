Public Class ExternalCommandTests
    <Fact>
    Public Sub WritesTheCommandWithTheChosenFolderIntoThePartProgram()
        Using mRun As New Session()
            Dim mChosen As String = Path.Combine(mRun.Parts, "sessions")
            Directory.CreateDirectory(mChosen)
            mRun.Start()
            mRun.Click("^Create external co&mmand$")
            ' The dialog opens at the part program's folder: a click in the tree's empty part
            ' gives it the keys, which open that folder and choose its only subfolder.
            mRun.Click("^Browse For Folder$", 115, 260)
            mRun.Keys("Right", "Down")
            mRun.Click("^OK$")
            mRun.TypePartNumber("5")
            mRun.Click("^&Save session$")
            Assert.True(mRun.Ended())
            Assert.Contains(File.ReadAllLines(Path.Combine(mRun.Parts, "Part_5", "P1.prg")),
                            Function(l) l.StartsWith("EXTERNAL_COMMAND ") AndAlso l.EndsWith("SaveSession.exe /" & mChosen))
        End Using
    End Sub

    <Fact>
    Public Sub WritesNoCommandWhenTheFolderDialogIsCancelled()
        Using mRun As New Session()
            mRun.Start()
            mRun.Click("^Create external co&mmand$")
            mRun.Click("^Cancel$")
            mRun.TypePartNumber("6")
            mRun.Click("^&Save session$")
            Assert.True(mRun.Ended())
            Assert.Equal({"PART PROGRAM"}, File.ReadAllLines(Path.Combine(mRun.Parts, "Part_6", "P1.prg")))
        End Using
    End Sub
End Class
