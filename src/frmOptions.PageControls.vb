Imports cwOPTDEF
Imports swCADFunc
Imports cwLanguage.clsLanguage
Imports DevComponents.DotNetBar

Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Models"

    ''' <summary>
    ''' Shows or hides the delimiter between the first and the second part of new part names; it has
    ''' no use while the second part is None.
    ''' </summary>
    Private Sub DisplaySecondaryName(ByVal bVal As Boolean)
        lblDelimiter.Visible = bVal
        cboNameDelimiter.Visible = bVal
    End Sub

#End Region

#Region "EDMD"

    ''' <summary>
    ''' The EDMD options are enabled only while Use EDMD is checked. Email-based communication uses
    ''' the receiver addresses, otherwise the files are exchanged through the shared folder.
    ''' </summary>
    Private Sub DisableEnableProStepOptions()
        For Each ctl As Control In TabControlPanel16.Controls
            If ctl IsNot chkUseEDMD Then ctl.Enabled = chkUseEDMD.Checked
        Next
        lblReceiverEmail.Enabled = chkUseEDMD.Checked And chkEmailBased.Checked
        txtReceiverEmail.Enabled = lblReceiverEmail.Enabled
        lblSharedfolder.Enabled = chkUseEDMD.Checked And Not chkEmailBased.Checked
        txtSharedfolder.Enabled = lblSharedfolder.Enabled
        btnBrowse.Enabled = lblSharedfolder.Enabled
    End Sub

    Private Sub chkUseEDMD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles chkUseEDMD.CheckedChanged, chkEmailBased.CheckedChanged
        DisableEnableProStepOptions()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim sReturn As String = ""
        If Not clsSWFunc.Instance.OpenFolderBrowserDialog(txtSharedfolder.Text, sReturn) = -1 Then
            If sReturn <> "" Then txtSharedfolder.Text = clsSWFunc.AddBackSlash(sReturn)
        End If
    End Sub

    ''' <summary>
    ''' SaveEDMDData stores the shared folder from Tag, so a typed or browsed folder is kept there.
    ''' The folder need not exist yet: it is created when the options are saved.
    ''' </summary>
    Private Sub txtSharedfolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtSharedfolder.TextChanged, txtSharedfolder.LostFocus
        txtSharedfolder.Tag = txtSharedfolder.Text
        ToolTip1.SetToolTip(txtSharedfolder, txtSharedfolder.Text)
    End Sub

#End Region

#Region "Enterprise PDM"

    Private Sub chkUseEnterprise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseEnterprise.CheckedChanged
        lblEnterpriseVault.Enabled = chkUseEnterprise.Checked
        txtEnterpriseVault.Enabled = chkUseEnterprise.Checked
    End Sub

    ''' <summary>
    ''' Warns when the vault view named on the page is not found in the PDM local folder.
    ''' </summary>
    Private Sub CheckVaultPath()
        Dim VaultPath As String = clsSWFunc.AddBackSlash(clsOptions.Instance.PDMLocalFolder) & txtEnterpriseVault.Text
        If txtEnterpriseVault.Text = "" Or Not IO.Directory.Exists(VaultPath) Then
            MessageBoxEx.Show(langStr(5020, VaultPath), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

#Region "Database"

    ''' <summary>
    ''' The server, authentication and test only apply to SQL Server; the database file path only to
    ''' Access.
    ''' </summary>
    Private Sub rdUseSQLServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rdUseSQLServer.CheckedChanged, chkSQLWinAuth.CheckedChanged
        lblServerName.Enabled = rdUseSQLServer.Checked
        txtSQLServerName.Enabled = rdUseSQLServer.Checked
        chkSQLWinAuth.Enabled = rdUseSQLServer.Checked
        btnSQLTest.Enabled = rdUseSQLServer.Checked
        lblSQLUsername.Enabled = rdUseSQLServer.Checked And Not chkSQLWinAuth.Checked
        txtSQLUserName.Enabled = lblSQLUsername.Enabled
        lblSQLPassword.Enabled = lblSQLUsername.Enabled
        txtSQLPW.Enabled = lblSQLUsername.Enabled
        txtDatabasePath.Enabled = Not rdUseSQLServer.Checked
        btnOpenDatabase.Enabled = Not rdUseSQLServer.Checked
    End Sub

    ''' <summary>
    ''' The connection to the server named on the page, with Windows authentication or the user and
    ''' password given there.
    ''' </summary>
    Private Function OpenSQLServer() As SqlClient.SqlConnection
        Dim csb As New SqlClient.SqlConnectionStringBuilder
        csb.DataSource = txtSQLServerName.Text
        csb.InitialCatalog = "master"
        csb.IntegratedSecurity = chkSQLWinAuth.Checked
        If Not chkSQLWinAuth.Checked Then
            csb.UserID = txtSQLUserName.Text
            csb.Password = txtSQLPW.Text
        End If
        csb.ConnectTimeout = 5
        Dim con As New SqlClient.SqlConnection(csb.ConnectionString)
        con.Open()
        Return con
    End Function

    Private Sub btnSQLTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLTest.Click
        Try
            OpenSQLServer().Dispose()
            MessageBoxEx.Show(langStr(5021, txtSQLServerName.Text), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBoxEx.Show(langStr(5022, ex.Message), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the library database on the SQL Server named on the page when the server does not
    ''' hold it yet.
    ''' </summary>
    ''' <param name="DatabaseFolder">The add-in's folder.</param>
    Private Sub CreateSQLDatabase(ByVal DatabaseFolder As String)
        Try
            Using con As SqlClient.SqlConnection = OpenSQLServer()
                Dim cmd As New SqlClient.SqlCommand("SELECT DB_ID(@name)", con)
                cmd.Parameters.AddWithValue("@name", "ECADLibrary")
                If IsDBNull(cmd.ExecuteScalar()) Then
                    cmd.CommandText = "CREATE DATABASE [ECADLibrary]"
                    cmd.ExecuteNonQuery()
                End If
            End Using
        Catch ex As Exception
            MessageBoxEx.Show(langStr(5023, ex.Message), ShortAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    Private Sub btnResetThermalProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetThermalProperties.Click
        If MessageBoxEx.Show(langStr(5024), ShortAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            LoadThermalData(True)
        End If
    End Sub

End Class
