<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets its own Outlook profile through OUTLOOK_PROFILE, and answers the program's modal
''' dialogs from a timer: each new form that opens is handed to the next step.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    ''' <summary>
    ''' A random folder under the temp path keeps each test's files apart; Dispose deletes it.
    ''' </summary>
    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly ProfileFile As String = Path.Combine(Dir, "profile.txt")
    Protected ReadOnly Captions As New List(Of String)
    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    Private ReadOnly Known As New List(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    Protected Sub New()
        Directory.CreateDirectory(Dir)
        ' The variable is set for the whole process, one reason parallel test runs are disabled
        ' for the assembly.
        Environment.SetEnvironmentVariable("OUTLOOK_PROFILE", ProfileFile)
        ' Each test starts from an empty profile with no stores.
        WriteProfile()
    End Sub

    Protected Sub WriteProfile(ParamArray stores() As String)
        File.WriteAllLines(ProfileFile, stores)
    End Sub

    Protected Function Profile() As String()
        Return File.ReadAllLines(ProfileFile)
    End Function

    ''' <summary>A file of this test's folder by the network-style path that GetPSTPath accepts.</summary>
    Protected Function NetworkPath(ByVal name As String, Optional ByVal content As String = Nothing) As String
        If content IsNot Nothing Then File.WriteAllText(Path.Combine(Dir, name), content)
        ' Slashes become backslashes and a backslash is put in front; with no content no file is
        ' written, giving a path to a missing file.
        Return "\" & Path.Combine(Dir, name).Replace("/", "\")
    End Function

    Protected Shared Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Protected Sub Answer(ParamArray answers() As Action(Of Form))
        ' Forms already open are marked known, so steps go only to forms opened afterwards.
        Known.AddRange(Application.OpenForms.Cast(Of Form))
        For Each a In answers
            Steps.Enqueue(a)
        Next
        Clock.Start()
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            ' Timer ticks still fire while a modal dialog runs its own message loop, so each
            ' visible new form takes the next step in OpenForms order until the queue is empty.
            If Steps.Count > 0 AndAlso f.Visible AndAlso Not Known.Contains(f) Then
                Known.Add(f)
                Captions.Add(f.Text)
                ' The caption is recorded before the step runs, so Captions lists the dialogs in
                ' the order they appeared.
                Steps.Dequeue()(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        ' Every open form is disposed, so the next test gets fresh default instances.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.Delete(Dir, True)
    End Sub

End Class
