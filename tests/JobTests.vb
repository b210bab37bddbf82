''' <summary>One test a job, through the default forms and their buttons, as the program joins them.</summary>
Public Class JobTests
    Inherits FormTest

    ''' <summary>
    ''' Resolves to the project's default main-window instance, so the test body and every queued
    ''' step reach the same window the program itself shows and reuses.
    ''' </summary>
    Private Shared ReadOnly Property Main As PSTPro.Form1
        Get
            Return MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' The default import dialog; once it is disposed, the default-instance getter makes a fresh
    ''' one, so tests that assert on a closed dialog keep it in a local first.
    ''' </summary>
    Private Shared ReadOnly Property Import As PSTPro.frmImport
        Get
            Return MyProject.Forms.frmImport
        End Get
    End Property

    ''' <summary>Saves the lines to a file and loads it with the main window's Import button.</summary>
    Private Sub LoadSaved(ParamArray lines() As String)
        ' The file sits in the test's own folder, so Dispose deletes it along with the profile.
        Dim saved = Path.Combine(Dir, "list.txt")
        File.WriteAllLines(saved, lines)
        Main.Show()
        ' The step fills in the main window's open-file dialog and answers the first new form with
        ' OK, so the Import button goes on to read this file.
        Answer(Sub(f)
                   Main.OpenFileDialog1.FileName = saved
                   f.DialogResult = DialogResult.OK
               End Sub)
        Main.cmdImport.PerformClick()
        ' Clearing here leaves Captions holding only the dialogs opened by the step under test,
        ' not those opened while loading.
        Captions.Clear()
    End Sub

    ''' <summary>
    ''' Reads each row's check state of the import list, in list order.
    ''' </summary>
    Private Shared Function Checks() As IEnumerable(Of Boolean)
        Return Import.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Checked)
    End Function

    <Fact>
    Public Sub Start_lists_the_stores_that_have_a_path()
        ' Of the three stores, only the drive path and the network path are expected in the list,
        ' and the status counts those two; the mailbox with no path is dropped.
        WriteProfile("C:\Mail\old.pst", "\\srv\share\b.pst", "Mailbox - Ann")
        Dim shown As New List(Of String)
        Answer(Sub(f)
                   shown.AddRange(Main.ListBox1.Items.Cast(Of String))
                   shown.Add(Main.ToolStripStatusLabel1.Text)
                   shown.Add(Main.cmdFile.Enabled.ToString)
                   f.Close()
               End Sub)
        ' Run blocks until the main window closes, so the step reads the list, status and export
        ' button while the window is open, then closes it to end the run.
        MyProject.Application.Run(New String() {})
        Assert.Equal({"C:\Mail\old.pst", "\\srv\share\b.pst", "2 items", "True"}, shown)
    End Sub

    <Fact>
    Public Sub Refresh_shows_a_store_added_meanwhile()
        ' The constructor wrote an empty profile, so the window starts with "0 items" and export
        ' disabled until Refresh rereads the profile.
        Main.Show()
        Assert.Equal("0 items", Main.ToolStripStatusLabel1.Text)
        Assert.False(Main.cmdFile.Enabled)
        WriteProfile("C:\Mail\new.pst")
        Main.cmdRefresh.PerformClick()
        Assert.Equal({"C:\Mail\new.pst"}, Main.ListBox1.Items.Cast(Of String))
        Assert.True(Main.cmdFile.Enabled)
    End Sub

    <Fact>
    Public Sub Export_writes_the_list_between_header_and_footer()
        WriteProfile("C:\Mail\old.pst", "\\srv\share\b.pst")
        Main.Show()
        Dim saved = Path.Combine(Dir, "list.txt")
        ' Two steps: the first new form gets the save path and OK, the second, the completion
        ' message, gets OK.
        Answer(Sub(f)
                   Main.SaveFileDialog1.FileName = saved
                   f.DialogResult = DialogResult.OK
               End Sub, Reply(DialogResult.OK))
        Main.cmdFile.PerformClick()
        Dim lines = File.ReadAllLines(saved)
        Assert.Equal("' Created with Sollavan PST Pro Version 1.0.0", lines(2))
        Assert.Equal({"", "C:\Mail\old.pst", "\\srv\share\b.pst", "", "' 2 items"}, lines.Skip(7))
        Assert.Equal({"Save .PST dump file", "Complete"}, Captions)
    End Sub

    <Fact>
    Public Sub Export_cancelled_writes_nothing()
        WriteProfile("C:\Mail\old.pst")
        Main.Show()
        ' Only the save prompt is answered, with Cancel; the folder then holds just profile.txt,
        ' so no list file was written.
        Answer(Reply(DialogResult.Cancel))
        Main.cmdFile.PerformClick()
        Assert.Equal({"Save .PST dump file"}, Captions)
        Assert.Equal({"profile.txt"}, Directory.GetFiles(Dir).Select(AddressOf Path.GetFileName))
    End Sub

    <Fact>
    Public Sub Loading_a_saved_file_fills_the_import_dialog_with_its_pst_lines()
        ' Comment lines, blanks and the .txt line are expected to be skipped; both spellings of
        ' old.pst stay, in file order and all checked, so case-only duplicates are not merged.
        LoadSaved("'=====", "' Created with", "", "C:\Mail\old.pst", "C:\Mail\notes.txt", "C:\Mail\OLD.PST", "\\srv\share\b.pst", "", "' 2 items")
        Assert.Equal({"C:\Mail\old.pst", "C:\Mail\OLD.PST", "\\srv\share\b.pst"}, Import.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({True, True, True}, Checks())
        Assert.True(Import.Visible)
        Assert.True(Import.cmdImport.Enabled)
    End Sub

    <Fact>
    Public Sub Loading_a_file_with_no_pst_line_leaves_Import_disabled()
        ' With no .pst line the dialog still opens, but with an empty list Import has nothing to
        ' act on.
        LoadSaved("' 0 items", "C:\Mail\notes.txt")
        Assert.Empty(Import.ListView1.Items)
        Assert.True(Import.Visible)
        Assert.False(Import.cmdImport.Enabled)
    End Sub

    <Fact>
    Public Sub Select_all_and_deselect_all_set_every_check_and_Import()
        LoadSaved("C:\Mail\a.pst", "C:\Mail\b.pst")
        Import.cmdDesellectAll.PerformClick()
        Assert.Equal({False, False}, Checks())
        Assert.False(Import.cmdImport.Enabled)
        Import.cmdSelectAll.PerformClick()
        Assert.Equal({True, True}, Checks())
        Assert.True(Import.cmdImport.Enabled)
    End Sub

    <Fact>
    Public Sub Import_attaches_the_checked_archives_and_refreshes_the_list()
        WriteProfile("C:\Mail\old.pst")
        ' Both files begin with the signature that AddStore checks, so both are accepted.
        Dim a = NetworkPath("a.pst", "!BDN archive a"), b = NetworkPath("b.pst", "!BDN archive b")
        LoadSaved(a, b)
        Dim dialog = Import
        ' Yes answers the confirmation, OK the completion message.
        Answer(Reply(DialogResult.Yes), Reply(DialogResult.OK))
        dialog.cmdImport.PerformClick()
        Assert.Equal({"Confirmation", "Complete"}, Captions)
        ' The attached archives follow the existing store in list order, and the main list shows
        ' the reread profile.
        Assert.Equal({"C:\Mail\old.pst", a, b}, Profile())
        Assert.Equal({"C:\Mail\old.pst", a, b}, Main.ListBox1.Items.Cast(Of String))
        Assert.True(dialog.IsDisposed)
    End Sub

    <Fact>
    Public Sub Import_reports_a_missing_file_and_a_file_Outlook_refuses()
        ' Without content gone.pst is never written, so it is missing; bad.pst lacks the
        ' signature, so AddStore throws for it.
        Dim good = NetworkPath("a.pst", "!BDN archive"), refused = NetworkPath("bad.pst", "no archive")
        LoadSaved(NetworkPath("gone.pst"), refused, good)
        ' One OK for each error message and one for the completion message, after Yes to the
        ' confirmation.
        Answer(Reply(DialogResult.Yes), Reply(DialogResult.OK), Reply(DialogResult.OK), Reply(DialogResult.OK))
        Import.cmdImport.PerformClick()
        Assert.Equal({"Confirmation", "Error", "Error", "Complete"}, Captions)
        ' Each failure gets its own Error message and the loop goes on, so the good archive is
        ' still attached.
        Assert.Equal({good}, Profile())
    End Sub

    <Fact>
    Public Sub Answering_No_imports_nothing()
        LoadSaved(NetworkPath("a.pst", "!BDN archive"))
        Dim dialog = Import
        ' Answering No leaves the dialog open and the profile empty.
        Answer(Reply(DialogResult.No))
        dialog.cmdImport.PerformClick()
        Assert.Empty(Profile())
        Assert.True(dialog.Visible)
    End Sub

    <Fact>
    Public Sub Cancel_closes_the_import_dialog_and_attaches_nothing()
        LoadSaved(NetworkPath("a.pst", "!BDN archive"))
        Dim dialog = Import
        ' Cancel disposes the dialog without any message.
        dialog.cmdCancel.PerformClick()
        Assert.True(dialog.IsDisposed)
        Assert.Empty(Profile())
    End Sub

    <Fact>
    Public Sub About_shows_name_version_and_company()
        Main.Show()
        Dim labels As String() = Nothing
        ' The step takes the new form as the About window, reads its three labels, then clicks OK
        ' to close it.
        Answer(Sub(f)
                   Dim about = DirectCast(f, PSTPro.AboutBox1)
                   labels = {about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCompanyName.Text}
                   about.OKButton.PerformClick()
               End Sub)
        Main.cmdAbout.PerformClick()
        ' The version label shows all four parts of the assembly version.
        Assert.Equal({"Sollavan PST Pro", "Version 1.0.0.0", "Sollavan"}, labels)
    End Sub

End Class
