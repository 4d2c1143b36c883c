' A data folder made in a temporary folder for each test: a copy of the fibase.mdb that the build
' makes, standards.txt, and modFI's paths pointing at it, as the splash sets them.
Friend Module TestSupport
    Friend Function new_data_folder(Optional ByVal sStandards As String = "") As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "fitest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(TestSupport).Assembly.Location), "fibase.mdb"), Path.Combine(sFolder, "fi.mdb"))
        File.WriteAllText(Path.Combine(sFolder, "standards.txt"), "NZQA standards 20240101" & vbCrLf & sStandards)
        fi.modFI.sApppath = sFolder
        fi.modFI.sDbasepath = sFolder
        fi.modFI.dbname = sFolder & "\fi.mdb"
        Return sFolder
    End Function

    ' A data folder whose fi.mdb has been through test_structure, as after the first logon.
    Friend Function new_database(Optional ByVal sStandards As String = "") As String
        Dim sFolder As String = new_data_folder(sStandards)
        fi.modFI.test_structure(fi.modFI.dbname)
        Return sFolder
    End Function

    Friend Function query(ByVal sSQL As String, ByVal ParamArray oValues() As Object) As DataTable
        Dim wda As New fi.WDABase
        Dim dt As New DataTable
        Try
            wda.SQL = sSQL
            wda.InitialiseCommand()
            For Each o As Object In oValues
                wda.Command.Parameters.AddWithValue("?", o)
            Next
            wda.FillDataTable(dt)
        Finally
            wda.Dispose()
        End Try
        Return dt
    End Function

    Friend Sub run(ByVal sSQL As String, ByVal ParamArray oValues() As Object)
        Dim wda As New fi.WDABase
        Try
            wda.SQL = sSQL
            wda.InitialiseCommand()
            For Each o As Object In oValues
                wda.Command.Parameters.AddWithValue("?", o)
            Next
            wda.ExecuteStoredProcedure()
        Finally
            wda.Dispose()
        End Try
    End Sub

    ' Calls a form's event handler the way its control's event does.
    Friend Sub raise(ByVal oForm As Object, ByVal sHandler As String, Optional ByVal e As EventArgs = Nothing)
        oForm.GetType().GetMethod(sHandler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(oForm, New Object() {oForm, If(e, EventArgs.Empty)})
    End Sub

    ' A left click on a grid cell through the grid's own mouse handling (the grid is not scrolled).
    ' It lands near the cell's left edge, which is inside the grid even where a wide column runs
    ' past the grid's visible width. Row -1 is a click below the rows.
    Friend Sub click(ByVal g As FlexCell.Grid, ByVal r As Integer, ByVal c As Integer, Optional ByVal bDouble As Boolean = False, Optional ByVal oButton As MouseButtons = MouseButtons.Left)
        Dim x As Integer = Math.Min(g.Column(c).Width \ 2, 10), y As Integer = If(r < 0, Short.MaxValue, g.Row(r).Height \ 2)
        For i As Integer = 0 To c - 1 : x += g.Column(i).Width : Next
        For i As Integer = 0 To r - 1 : y += g.Row(i).Height : Next
        Dim e As New MouseEventArgs(oButton, 1, x, y, 0)
        For Each s As String In {"OnMouseDown", "OnMouseUp", "OnClick", If(bDouble, "OnDoubleClick", "")}
            If s <> "" Then GetType(FlexCell.Grid).GetMethod(s, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, New Object() {e})
        Next
    End Sub

    ' Answers the next modal dialog (a message box, a folder or file dialog) by clicking its button
    ' with this text, as a user would.
    Friend Sub answer(ByVal sButton As String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   Dim b As Button = buttons(f).FirstOrDefault(Function(x) x.Text.Replace("&", "") = sButton)
                                   If b IsNot Nothing Then t.Dispose() : b.PerformClick() : Return
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Function buttons(ByVal c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(AddressOf buttons))
    End Function

    ' The printed pages' text, each run of white space as one space.
    Friend Function pages(ByVal f As fi.frmFIPrints) As List(Of String)
        Return f.cpd1.Pages.Select(Function(p) Text.RegularExpressions.Regex.Replace(p.Text, "\s+", " ")).ToList()
    End Function
End Module
