Public Class LanguageTests
    <Fact>
    Public Sub ReopensTheWindowInGermanSpanishAndEnglish()
        Using mRun As New Session()
            mRun.Start()
            ' A click on the window's empty corner gives it the keys for the Language menu.
            mRun.Click("^Save Session$", 410, 212)
            mRun.Keys("alt+l", "g")
            mRun.Click("^Sitzung sichern$", 410, 212)
            mRun.Keys("alt+s", "s")
            mRun.Click("^Guardar la sesi", 410, 212)
            mRun.Keys("alt+i", "i")
            ' The part program is still connected in the window that came back.
            mRun.TypePartNumber("8")
            mRun.Click("^&Save session$")
            Assert.True(mRun.Ended())
            Assert.True(File.Exists(Path.Combine(mRun.Parts, "Part_8", "P1.prg")))
        End Using
    End Sub
End Class
