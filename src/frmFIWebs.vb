''' <summary>
''' The [Links] web sites grouped by provider ([Links].[Sublink] = [Providers].[Provider]); the
''' chosen site opens in frmFIBrowser.
''' </summary>
Public Class frmFIWebs
    ' Addresses of the sites in lstLinks, in the same order.
    Private sLinks As New List(Of String)

    ''' <summary>
    ''' Selecting a provider fills lstLinks and sLinks, and the open button reads the address that
    ''' matches the selected link.
    ''' </summary>
    Private Sub frmFIWebs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstProviders.Items.Clear()
        add_providers("Select [Provider] from [Providers]")
        ' Links may name a provider that has no [Providers] row, so those names are added too.
        add_providers("Select Distinct [Sublink] from [Links]")
    End Sub

    ''' <summary>
    ''' Runs a one-column query and adds each trimmed, nonblank value that is not already listed, so
    ''' the two calls in Load give one merged list. For example, a provider found in both tables
    ''' appears once, but "Acme" and "ACME" would both appear.
    ''' </summary>
    Private Sub add_providers(ByVal sSQL As String)
        Dim i As Integer
        Dim s As String
        Dim oDB As New WDABase
        Dim dt As New DataTable
        oDB.OpenConnection()
        oDB.SQL = sSQL
        oDB.InitialiseCommand()
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        For i = 0 To dt.Rows.Count - 1
            s = Trim("" & dt.Rows(i).Item(0).ToString)
            If s <> "" And Not lstProviders.Items.Contains(s) Then lstProviders.Items.Add(s)
        Next
        dt.Dispose()
    End Sub

    Private Sub lstProviders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProviders.SelectedIndexChanged
        Dim i As Integer
        ' Both lists are cleared and refilled together, so that sLinks(n) is always the address of
        ' lstLinks item n.
        lstLinks.Items.Clear()
        sLinks.Clear()
        lblLink.Text = ""
        If lstProviders.SelectedIndex < 0 Then Exit Sub
        Dim oDB As New WDABase
        Dim dt As New DataTable
        oDB.OpenConnection()
        oDB.SQL = "Select [Description], [Link] from [Links] where [Sublink] = ? order by [Description]"
        oDB.InitialiseCommand()
        ' The provider name is bound to the ? placeholder as a parameter, so a name with an
        ' apostrophe needs no escaping.
        oDB.Command.Parameters.AddWithValue("Sublink", lstProviders.SelectedItem.ToString)
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        For i = 0 To dt.Rows.Count - 1
            lstLinks.Items.Add("" & dt.Rows(i).Item(0).ToString)
            ' The address is trimmed but the description is not, because only the address is later
            ' parsed as a Uri.
            sLinks.Add(Trim("" & dt.Rows(i).Item(1).ToString))
        Next
        dt.Dispose()
    End Sub

    Private Sub lstLinks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLinks.SelectedIndexChanged
        If lstLinks.SelectedIndex >= 0 Then lblLink.Text = sLinks(lstLinks.SelectedIndex)
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click, lstLinks.DoubleClick
        Dim oUri As System.Uri
        If lstLinks.SelectedIndex < 0 Then
            MsgBox("First select a web site")
            Exit Sub
        End If
        Try
            oUri = New System.Uri(sLinks(lstLinks.SelectedIndex))
        Catch
            MsgBox("The address " & sLinks(lstLinks.SelectedIndex) & " is not a valid web address")
            Exit Sub
        End Try
        ' Opened as the main window opens its web pages.
        frmFIBrowser.MdiParent = Me.MdiParent
        frmFIBrowser.WindowState = FormWindowState.Maximized
        frmFIBrowser.Show()
        ' The Url is set on the form's default instance after Show, so a browser that is already
        ' open is used again.
        frmFIBrowser.WebBrowser1.Url = oUri
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
