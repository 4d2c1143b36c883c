Public Class frmFIStatus
    ''' <summary>
    ''' First run: writes the data folder to line 1 of sApppath\{fipath}.cfg, "Fileserver" meaning
    ''' the program's own folder. Closed without a choice it writes nothing.
    ''' </summary>
    Private Sub write_cfg(ByVal sLine As String)
        Dim iFile As Integer = FreeFile()
        FileOpen(iFile, sApppath & "\{fipath}.cfg", OpenMode.Output)
        PrintLine(iFile, sLine)
        FileClose(iFile)
        Me.Close()
    End Sub

    Private Sub cmdFileserver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileserver.Click
        write_cfg("Fileserver")
    End Sub

    Private Sub cmdFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFolder.Click
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim sFolder As String = FolderBrowserDialog1.SelectedPath
        ' A new data folder gets the template database and the standards list from the program's folder.
        For Each sFile As String In New String() {"fibase.mdb", "standards.txt"}
            If Dir$(sFolder & "\" & sFile) = "" And Dir$(sApppath & "\" & sFile) <> "" Then
                FileCopy(sApppath & "\" & sFile, sFolder & "\" & sFile)
            End If
        Next
        write_cfg(sFolder)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
