' Lists the data-file paths of the stores open in Outlook, lets the user save that list to a text
' file, and loads such a file back into the import form. The list box is the shared state: readdir
' fills it from the MAPI folders, and SaveFile writes it out. SaveFile marks its header and footer
' lines with a leading apostrophe, so Import skips them when it reads the file back. Import also
' keeps only names ending in ".pst".
Imports System.IO
Public Class Form1

    Dim w As StreamWriter
    Dim r As StreamReader

    ''' <summary>
    ''' Rebuilds the list from each top-level MAPI folder whose store ID decodes to a path. Export
    ''' is enabled only when at least one path was found.
    ''' </summary>
    Sub readdir()

        ListBox1.Items.Clear()

        Dim application As Object = CreateObject("Outlook.application")

        Dim mapiNamespace As Object
        mapiNamespace = application.GetNamespace("MAPI")
        For Each folder In mapiNamespace.Folders
            ' GetPSTPath returns no value for a store without a path, and that compares equal to
            ' "", so such stores are skipped.
            If GetPSTPath(folder.StoreID) <> "" Then
                ListBox1.Items.Add(GetPSTPath(folder.StoreID))
            End If
        Next

        ToolStripStatusLabel1.Text = ListBox1.Items.Count & " items"

        If ListBox1.Items.Count = 0 Then
            cmdFile.Enabled = False
        Else
            cmdFile.Enabled = True
        End If

    End Sub

    Sub Import()

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.Title = "Open Text File"
        OpenFileDialog1.Filter = "Text Files|*.txt"
        OpenFileDialog1.ShowDialog()

        Dim s As String = OpenFileDialog1.FileName

        If System.IO.File.Exists(s) = True Then

            r = New StreamReader(s)

            ' Empty lines, lines starting with an apostrophe and non-.pst names are dropped. This
            ' removes the header and count lines that SaveFile writes.
            Do While r.Peek() > -1

                Dim Text As String = r.ReadLine()

                If Text <> "" Then
                    If Text.Substring(0, 1) <> "'" Then
                        If FileExtensionValidated(Text) = True Then
                            frmImport.ListView1.Items.Add(Text)
                        End If
                    End If
                End If

            Loop

            r.Close()

            frmImport.Show()

            ' The import button on the import form is enabled only if at least one line passed the
            ' filters.
            If frmImport.ListView1.Items.Count <> 0 Then
                frmImport.cmdImport.Enabled = True
            Else
                frmImport.cmdImport.Enabled = False
            End If

        End If

    End Sub


    Function FileExtensionValidated(FileName)

        ' Only a ".pst" extension passes, in any case.
        If LCase(Path.GetExtension(FileName)) = ".pst" Then
            FileExtensionValidated = True
        Else
            FileExtensionValidated = False
        End If

    End Function

    ''' <summary>
    ''' Reads the store ID as hex digit pairs, one character per pair, and skips "00" pairs. For
    ''' example, "43003A005C00" decodes to "C:\".
    ''' </summary>
    Function GetPSTPath(ByVal input)

        Dim strPath As String = ""

        'build a string starting at the beginning
        For i = 1 To Len(input) Step 2

            Dim strChar = Mid(input, i, 2)
            If strChar <> "00" Then
                strPath = strPath & ChrW(CInt("&H" & strChar))
            End If
        Next

        ' A drive path is taken from the letter before ":\". Otherwise a UNC path is taken from
        ' "\\". With neither, the function returns nothing.
        If InStr(strPath, ":\") > 0 Then
            GetPSTPath = Mid(strPath, InStr(strPath, ":\") - 1)
        ElseIf InStr(strPath, "\\") > 0 Then
            GetPSTPath = Mid(strPath, InStr(strPath, "\\"))
        End If

    End Function


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Creates the Outlook object only to test that Outlook is present. Any exception here
            ' or in readdir shows the message and ends the program.
            Dim application As Object = CreateObject("Outlook.Application")

            readdir()

        Catch

            MsgBox("Microsoft Outlook is not installed on this computer!", MsgBoxStyle.Information, "Outlook Installed")
            End

        End Try

    End Sub

    Private Sub SaveFile()

        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Text file .txt|*.txt"
        SaveFileDialog1.Title = "Save .PST dump file"
        SaveFileDialog1.ShowDialog()

        ' The header lines begin with an apostrophe so that Import ignores them. The paths follow
        ' one per line, then a commented item count.
        If SaveFileDialog1.FileName <> "" Then

            Dim fs As Stream = SaveFileDialog1.OpenFile()
            w = New StreamWriter(fs)

            w.WriteLine("'=============================================")
            w.WriteLine("'")
            w.WriteLine("' Created with Sollavan PST Pro Version 1.0.0")
            w.WriteLine("'")
            w.WriteLine("' Visit us at www.sollavan.example")
            w.WriteLine("'")
            w.WriteLine("'=============================================")
            w.WriteLine("")

            For i = 0 To ListBox1.Items.Count - 1
                w.WriteLine(ListBox1.Items.Item(i))
            Next

            w.WriteLine("")

            w.WriteLine("' " & ListBox1.Items.Count & " items")

            w.Close()
            fs.Close()

            MsgBox("Successfully exported data to text file.", MsgBoxStyle.Information, "Complete")

        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        End

    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click

        AboutBox1.ShowDialog()

    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click

        SaveFile()

    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click

        Import()

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        readdir()

    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click

        System.Diagnostics.Process.Start("www.sollavan.example")

    End Sub

End Class
