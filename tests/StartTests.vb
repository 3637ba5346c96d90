''' <summary>
''' Checks the start: the splash, titled SaveSession, shows before the main window, and without the
''' measuring program only a message shows, after which the program ends.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ShowsTheSplashThenTheMainWindow()
        Using mRun As New Session()
            mRun.Start()
            Assert.NotEqual("", mRun.WaitWindow("^SaveSession$"))
            Assert.NotEqual("", mRun.WaitWindow("^Save Session$"))
            mRun.Click("^&Cancel$")
            Assert.True(mRun.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub EndsWithAMessageWithoutTheMeasuringProgram()
        Using mRun As New Session(False)
            mRun.Start()
            Assert.NotEqual("", mRun.WaitWindow("^OK$"))
            Assert.False(mRun.Visible("^Save Session$"))
            mRun.Click("^OK$")
            Assert.True(mRun.Ended())
        End Using
    End Sub
End Class
