''' <summary>The rules that the jobs rest on: reading a store's path, and which lines may be imported.</summary>
Public Class RuleTests

    <Fact>
    Public Sub GetPSTPath_keeps_only_a_drive_or_network_path()
        Using main As New PSTPro.Form1
            ' Leading bytes, then "C:\a.pst" as UTF-16.
            Assert.Equal("C:\a.pst", main.GetPSTPath("0000000038A1BB1043003A005C0061002E00700073007400"))
            ' "\\s\b.pst"
            Assert.Equal("\\s\b.pst", main.GetPSTPath("000000005C005C0073005C0062002E00700073007400"))
            ' "Mbx", a mailbox with no path
            Assert.Null(main.GetPSTPath("4D0062007800"))
        End Using
    End Sub

    <Fact>
    Public Sub FileExtensionValidated_passes_only_pst()
        Using main As New PSTPro.Form1
            Assert.True(main.FileExtensionValidated("C:\a.pst"))
            Assert.True(main.FileExtensionValidated("C:\a.PST"))
            Assert.False(main.FileExtensionValidated("C:\a.pst.txt"))
        End Using
    End Sub

End Class
