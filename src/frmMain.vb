' Connects over COM to a running PCDLRN process and its active part program, then offers two
' actions. Save Session copies the saved part program file and the .aln files from its folder into
' a new "Part_<number>" folder. Create MR Cmd inserts an external command into the part program
' that runs this executable with a target folder after "/". Save Session reads that folder back
' from the command line and falls back to the part program's path. Saving, cancelling and a failed
' connection end the process, while a language change releases the COM references, closes the form
' and enables the splash screen timer.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Set by ConnectPcdmis and cleared by PcdRelease. The other handlers assume the connection
    ''' succeeded and do not check for Nothing.
    ''' </summary>
    Friend PcdApp As PCDLRN.Application
    Friend PcdPart As PCDLRN.PartProgram
    ''' <summary>
    ''' The part program's folder without its trailing backslash. It is the folder searched for .aln
    ''' files and the dialog's first default.
    ''' </summary>
    Friend PcdPartPath As String

#Region "Form Control"
    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        Try
            ' The setting is stored before ChangeLanguage closes the form.
            My.Settings.sLanguage = "en-US"
            ChangeLanguage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GermanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GermanToolStripMenuItem.Click
        Try
            My.Settings.sLanguage = "de-DE"
            ChangeLanguage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SpanishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpanishToolStripMenuItem.Click
        Try
            My.Settings.sLanguage = "es-ES"
            ChangeLanguage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Form Main"
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' End stops the whole process at once, so the form is never shown without a
            ' connection.
            If ConnectPcdmis() = False Then
                MessageBox.Show("PC-DMIS Connection failed.", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If

            PcdPartPath = GetPathFromPartPrg(PcdPart)
            Command()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub ChangeLanguage()
        Try
            PcdRelease()
            ' Interval is set before Close and the timer is enabled after it, so the splash
            ' screen's timer fires 1 ms later.
            SplashScreen.Timer1.Interval = 1
            Me.Close()
            SplashScreen.Timer1.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Function ConnectPcdmis() As Boolean
        Try
            Dim allProc() As System.Diagnostics.Process
            ' Returns False before any COM call when no process named PCDLRN is running.
            allProc = System.Diagnostics.Process.GetProcessesByName("PCDLRN")

            If allProc Is Nothing OrElse allProc.Length = 0 Then Return False

            PcdApp = CType(GetObject("", "PCDLRN.Application"), PCDLRN.Application)

            If PcdApp Is Nothing Then Return False

            PcdPart = PcdApp.ActivePartProgram

            If PcdPart Is Nothing Then Return False

            Return True

        Catch ex As Exception
            ' After the message the function reaches its end and returns the default False.
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Public Function GetPathFromPartPrg(ByVal PartPrg As PCDLRN.PartProgram) As String
        Try
            If (PartPrg Is Nothing) Then Return ""
            Dim mPath As String = PartPrg.Path
            ' Only one trailing backslash is removed, so "C:\Parts\" becomes "C:\Parts".
            If (mPath.EndsWith("\") = True) Then
                Return mPath.Substring(0, mPath.Length - 1)
            Else
                Return mPath
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function
    Private Sub ButtonSaveSession_Click(sender As Object, e As EventArgs) Handles btnSaveSession.Click
        Try
            Call SaveSession()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SaveSession()
        Try

            ' An empty number shows a message and exits before PcdRelease and End, so the form
            ' stays open for another try.
            If txtPartNumber.Text.Trim = "" Then
                MessageBox.Show("Please enter a part number.", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim mTargetPath As String

            Dim mCommandLinesArgs() As String

            ' For the argument text "/D:\Out" the split gives {"", "D:\Out"}.
            mCommandLinesArgs = GetCommandLineArgs("/")
            ' Forces exactly two elements. With no arguments element 1 is Nothing, which VB's =
            ' treats as equal to "", so the fallback below applies. Segments after a second "/"
            ' are dropped.
            ReDim Preserve mCommandLinesArgs(1)

            If mCommandLinesArgs(1) = "" Then mCommandLinesArgs(1) = PcdPart.Path

            ' Ensures a separator, so "D:\Out" with part number 42 gives "D:\Out\Part_42".
            If mCommandLinesArgs(1).Substring(mCommandLinesArgs(1).Length - 1) <> "\" Then
                mCommandLinesArgs(1) = mCommandLinesArgs(1) & "\"
            End If

            mTargetPath = mCommandLinesArgs(1) & "Part_" & txtPartNumber.Text.Trim

            ' An existing folder means the number was used. Exit Sub skips the release and End, so
            ' the user can enter another number.
            If My.Computer.FileSystem.DirectoryExists(mTargetPath) Then
                MessageBox.Show("Part number was used before.", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            My.Computer.FileSystem.CreateDirectory(mTargetPath)

            ' Save part if changes exist. User will not be asked to save it.
            PcdPart.Save()

            ' Copies the part file only after the save above, so the copy includes unsaved edits.
            My.Computer.FileSystem.CopyFile(PcdPart.FullName, mTargetPath & "\" & PcdPart.Name)

            Dim mFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            ' Searches the part program's own folder, not the target, and does not descend into
            ' subfolders.
            mFiles = My.Computer.FileSystem.GetFiles(PcdPartPath, FileIO.SearchOption.SearchTopLevelOnly, "*.aln")
            Dim mSplitString() As String
            For i = 0 To mFiles.Count - 1
                ' The last path segment, split on the system's directory separator, is the file
                ' name, so "C:\Parts\A1.aln" becomes "A1.aln".
                mSplitString = mFiles.Item(i).Split(Path.DirectorySeparatorChar)
                My.Computer.FileSystem.CopyFile(mFiles.Item(i), mTargetPath & "\" & mSplitString(mSplitString.GetUpperBound(0)))
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in sub btnSaveSession_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after success or a caught error. It releases the COM references and ends the
        ' process.
        PcdRelease()
        End
    End Sub
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            PcdRelease()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in sub btnCancel_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        End
    End Sub
    ''' <summary>
    ''' Only drops this form's references. It does not close PC-DMIS or its part program.
    ''' </summary>
    Public Sub PcdRelease()
        Try
            PcdPart = Nothing
            PcdApp = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in sub btnCancel_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ButtonCreateMRCmd_Click(sender As Object, e As EventArgs) Handles btnCreateMRCmd.Click
        Dim mTargetPath As String
        ' The full path of this executable, written into the inserted command.
        Dim mProgPath As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
        Try
            With FolderBrowserDialog1
                ' The last chosen folder is kept in settings. Until one is chosen, the dialog
                ' opens at the part program's folder.
                If My.Settings.sMainTargetPath = "" Then
                    .SelectedPath = PcdPartPath
                Else
                    .SelectedPath = My.Settings.sMainTargetPath
                End If
                ' Cancelling the dialog leaves the settings and the part program unchanged.
                If .ShowDialog() <> DialogResult.OK Then Exit Sub
                mTargetPath = .SelectedPath
                My.Settings.sMainTargetPath = .SelectedPath
                My.Settings.Save()
            End With

            Dim mCmd As PCDLRN.Command = PcdPart.Commands.Add(PCDLRN.OBTYPE.EXTERNAL_COMMAND, True)
            ' The new command is marked after it is added to the part program's commands.
            mCmd.Marked = True
            mCmd.SetToggleString(1, PCDLRN.ENUM_FIELD_TYPES.TRACE_NAME, 1)
            mCmd.SetToggleString(1, PCDLRN.ENUM_FIELD_TYPES.DISPLAY_TRACE, 1)
            ' The text is the exe path, a space, "/" and the folder. This is the format
            ' SaveSession splits on "/" when PC-DMIS runs the command.
            mCmd.PutText(mProgPath & " /" & mTargetPath, PCDLRN.ENUM_FIELD_TYPES.COMMAND_STRING, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in sub btnCancel_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Splits the whole argument text on every character in Seperators, so a "/" inside a path also
    ''' splits it.
    ''' </summary>
    Public Function GetCommandLineArgs(ByVal Seperators As String) As String()
        'Example: GetCommandLineArgs("/") will return 2 values if you run the app with the command line "C:\App /MyVal"
        'the first value will be empty
        'the second value will be MyVal
        Return Microsoft.VisualBasic.Command().Split(Seperators.ToCharArray)
    End Function
#End Region

End Class
