''' <summary>
''' Shows archive file paths in ListView1 as checkable items and adds each checked path that exists
''' on disk to Outlook as a store, through a late-bound Outlook.Application object and its MAPI
''' namespace. All items start checked when the form loads. The Import button is enabled only while
''' at least one item is checked. That state is recomputed after select-all, deselect-all, mouse
''' movement over the list and key presses in it. After an import, a summary message is shown, the
''' form closes and Form1.readdir is called.
''' </summary>
Public Class frmImport

    ''' <summary>
    ''' Checks every item, then scans again to set the Import button; with an empty list nothing is
    ''' checked, so Import stays disabled.
    ''' </summary>
    Private Sub cmdSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        Dim cnt As Integer
        Dim count1 As Integer
        Dim counttick As Integer
        For cnt = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(cnt).Checked = True
        Next
        ' count1 is a flag: 1 means at least one checked item was found, and 0 means none.
        count1 = 0
        For counttick = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(counttick).Checked = True Then
                count1 = 1
            End If
        Next
        If count1 = 1 Then
            cmdImport.Enabled = True
        Else
            cmdImport.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' After every item is unchecked, the scan finds nothing checked, so Import always ends up
    ''' disabled here.
    ''' </summary>
    Private Sub cmdDesellectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDesellectAll.Click
        Dim count1, cnt, counttick As Integer
        For cnt = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(cnt).Checked = False
        Next
        count1 = 0
        For counttick = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(counttick).Checked = True Then
                count1 = 1
            End If
        Next
        If count1 = 1 Then

            cmdImport.Enabled = True
        Else

            cmdImport.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Starts with every item checked; the Import button's enabled state is not recomputed here.
    ''' </summary>
    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cnt As Integer

        For cnt = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(cnt).Checked = True
        Next
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImport.Click

        ' Import runs only when the user answers Yes.
        If MsgBox("Are you sure you want to import the selected archives into Outlook?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            Call Import()
        End If
    End Sub

    ''' <summary>
    ''' A failure on one item is reported and recorded in errorflag, and the loop goes on to the
    ''' next item, so one bad archive does not stop the others.
    ''' </summary>
    Public Sub Import()
        Dim errorflag As Boolean = False
        ' Late binding through CreateObject means GetNamespace and AddStore are resolved at run
        ' time, so no Outlook reference is needed at compile time.
        Dim Outlook As Object = CreateObject("Outlook.Application")
        Dim ns As Object = Outlook.GetNamespace("MAPI")
        Dim i As Integer

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked = True Then
                If FileValidated(ListView1.Items(i).Text) = True Then
                    Try
                        ns.AddStore(ListView1.Items(i).Text)
                    Catch ex As Exception
                        ' Err.Number and Err.Description are read from the VB Err object, which is
                        ' filled in when the exception is caught.
                        MsgBox("Error: " & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical, "Error")
                        errorflag = True
                    End Try

                Else
                    ' A missing file is skipped without calling AddStore.
                    MsgBox("Error: Unable to import '" & ListView1.Items.Item(i).Text & "' as the file does not exist.", MsgBoxStyle.Critical, "Error")
                    errorflag = True
                End If
            End If
        Next
        ns = Nothing
        Outlook = Nothing
        ' One summary message is shown, chosen by whether any item failed.
        If errorflag = False Then
            MsgBox("Selected archives have been successfully imported into Outlook profile.", MsgBoxStyle.Information, "Complete")
        Else
            MsgBox("Error(s) were experienced whilst importing one or more archives into Outlook profile.", MsgBoxStyle.Information, "Complete")
        End If
        Me.Close()
        Form1.readdir()

    End Sub

    ''' <summary>
    ''' The parameter is untyped and the result is a Boolean returned as Object; the caller compares
    ''' it with True.
    ''' </summary>
    Function FileValidated(ByVal FileName) As Object
        If IO.File.Exists(FileName) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs the same any-checked scan on every mouse movement over the list, to enable or disable
    ''' Import.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        Dim count1 As Integer = 0
        Dim cnt As Integer

        For cnt = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(cnt).Checked = True Then
                count1 = 1
            End If
        Next

        If count1 = 1 Then

            cmdImport.Enabled = True
        Else

            cmdImport.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same any-checked scan on each key press in the list.
    ''' </summary>
    Private Sub ListView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView1.KeyPress
        Dim count1 As Integer = 0
        Dim cnt As Integer

        For cnt = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(cnt).Checked = True Then
                count1 = 1
            End If
        Next

        If count1 = 1 Then

            cmdImport.Enabled = True
        Else

            cmdImport.Enabled = False
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
