' Stand-in for PCDLRN, the measuring program and its automation library, which can't be had here.
' Run as a program (see the script "run" beside it) it holds the part program file that it was
' started with as the active program until it is ended. Its classes, created in the caller's
' process, find that program through a state file.
Public Module Program
    Friend ReadOnly StateFile As String = Path.Combine(Path.GetTempPath(), "PCDLRN.active")

    Public Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            File.Delete(StateFile)
        Else
            File.WriteAllLines(StateFile, {Process.GetCurrentProcess().Id.ToString(), Path.GetFullPath(args(0))})
        End If
        Console.WriteLine("PCDLRN stand-in running: " & If(args.Length = 0, "no part program", args(0)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

Public Class Application
    ' The part program of the running stand-in, or Nothing when none runs or it has no program open.
    Public ReadOnly Property ActivePartProgram As PartProgram
        Get
            If Not File.Exists(StateFile) Then Return Nothing
            Dim mState() As String = File.ReadAllLines(StateFile)
            Try
                Process.GetProcessById(CInt(mState(0)))
            Catch ex As ArgumentException
                Return Nothing
            End Try
            Return New PartProgram(mState(1))
        End Get
    End Property
End Class

Public Class PartProgram
    Public ReadOnly Property FullName As String
    Public ReadOnly Property Commands As New Commands

    Friend Sub New(ByVal fileName As String)
        FullName = fileName
    End Sub

    ' The folder, with a trailing backslash as the measuring program gives it.
    Public ReadOnly Property Path As String
        Get
            Return IO.Path.GetDirectoryName(FullName) & "\"
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return IO.Path.GetFileName(FullName)
        End Get
    End Property

    ' Appends each command added since the last save as a line with its type and command string.
    Public Sub Save()
        For Each mCmd As Command In Commands.Unsaved
            File.AppendAllText(FullName, mCmd.Type.ToString() & " " & mCmd.Text(ENUM_FIELD_TYPES.COMMAND_STRING) & Environment.NewLine)
        Next
        Commands.Unsaved.Clear()
    End Sub
End Class

Public Class Commands
    Friend ReadOnly Unsaved As New List(Of Command)

    Public Function Add(ByVal Type As OBTYPE, ByVal Flag As Boolean) As Command
        Dim mCmd As New Command(Type)
        Unsaved.Add(mCmd)
        Return mCmd
    End Function
End Class

Public Class Command
    Public Property Marked As Boolean
    Friend ReadOnly Type As OBTYPE
    Friend ReadOnly Toggles As New Dictionary(Of ENUM_FIELD_TYPES, Integer)
    Friend ReadOnly Texts As New Dictionary(Of ENUM_FIELD_TYPES, String)

    Friend Sub New(ByVal Type As OBTYPE)
        Me.Type = Type
    End Sub

    Friend Function Text(ByVal Field As ENUM_FIELD_TYPES) As String
        Dim mText As String = ""
        Texts.TryGetValue(Field, mText)
        Return mText
    End Function

    Public Function SetToggleString(ByVal Value As Integer, ByVal Field As ENUM_FIELD_TYPES, ByVal Index As Integer) As Boolean
        Toggles(Field) = Value
        Return True
    End Function

    Public Function PutText(ByVal Text As String, ByVal Field As ENUM_FIELD_TYPES, ByVal Index As Integer) As Boolean
        Texts(Field) = Text
        Return True
    End Function
End Class

Public Enum OBTYPE
    EXTERNAL_COMMAND
End Enum

Public Enum ENUM_FIELD_TYPES
    TRACE_NAME
    DISPLAY_TRACE
    COMMAND_STRING
End Enum
