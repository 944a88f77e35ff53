' Saves the settings typed into the main form to sync360.ini beside the executable, and handles
' the form's startup. Both paths end with the window minimized to a tray icon and hidden. Saving
' writes four groups of keys (local MySQL, external MySQL, branch MySQL and store data), passing
' the passwords through CriptografarTexto first. It then calls CarregarConfiguracoes so the
' freshly written file is read back. Loading makes sure the Importar folder exists, reads the INI
' through the same CarregarConfiguracoes, then sets up the tray icon.
Imports System.IO

Partial Public Class frmprincipal
    Inherits Form

    ''' <summary>
    ''' Writes every field to the INI through the Win32 profile API before touching the window, then
    ''' minimizes and re-reads the settings. The file path is rebuilt from Application.StartupPath
    ''' for each call, so the program's own folder must be writable.
    ''' </summary>
    Private Async Sub btGravar_Click(sender As Object, e As EventArgs) Handles btGravar.Click
        Dim lsU_MYSQL_senha As String
        Dim lsU_MYSQL_senhaExt As String
        Dim lsU_MYSQL_senha_filiais As String

        lsU_MYSQL_senha = txtsenhamysql.Text
        ' The INI holds the value returned by CriptografarTexto, not the typed password. All three
        ' passwords use the same 125 argument, so anything that reads these keys has to reverse
        ' them with that same argument.
        lsU_MYSQL_senha = CriptografarTexto(lsU_MYSQL_senha, 125)

        'arquivo local MYSQL
        '---------------------------------------------------------------------------------------
        Dim teste = WritePrivateProfileString("Dados_MYSQL_local", "CaminhoServidor", txtendmysql.Text,
                                           Application.StartupPath & "\sync360.ini")
        ' WritePrivateProfileString returns zero when the write fails. Only this first call is
        ' checked: on failure the handler stops before any other key is written. The return values
        ' of the later calls are not looked at.
        If teste = 0 Then
            MessageBox.Show("Não foi possível gravar " & Application.StartupPath & "\sync360.ini", "Sync360", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Each call replaces the key if it already exists and creates the key and its section if
        ' not, so saving twice still leaves one value per key. Text boxes are stored exactly as
        ' typed, and an empty box stores an empty value.
        WritePrivateProfileString("Dados_MYSQL_local", "NomeBancoMYSQL", txtnomebancomysql.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_local", "SenhaMYSQL", lsU_MYSQL_senha,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_local", "NomeUSUARIO", txtusermysql.Text,
                                           Application.StartupPath & "\sync360.ini")

        ' The port is stored as plain text with no numeric check, so whatever is in the box
        ' reaches the file.
        WritePrivateProfileString("Dados_MYSQL_local", "PortaDB", txtPorta.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_local", "EndPoint", txtendpoint.Text,
                                           Application.StartupPath & "\sync360.ini")

        '----------------------------------------------------------------------------------------

        lsU_MYSQL_senhaExt = txtsenhamysqlExt.Text
        lsU_MYSQL_senhaExt = CriptografarTexto(lsU_MYSQL_senhaExt, 125)

        lsU_MYSQL_senha_filiais = txtsenhamysql_filiais.Text
        lsU_MYSQL_senha_filiais = CriptografarTexto(lsU_MYSQL_senha_filiais, 125)

        'arquivo remoto MYSQL 
        '---------------------------------------------------------------------------------------
        WritePrivateProfileString("Dados_MYSQL_Ext", "CaminhoServidorExt", txtendmysqlExt.Text,
                                           Application.StartupPath & "\sync360.ini")

        ' Key names in this section carry an Ext suffix, so a reader must use these exact names
        ' rather than the local section's names.
        WritePrivateProfileString("Dados_MYSQL_Ext", "NomeBancoMYSQLExt", txtnomebancomysqlExt.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_Ext", "SenhaMYSQLExt", lsU_MYSQL_senhaExt,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_Ext", "NomeUSUARIOExt", txtusermysqlExt.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_Ext", "PortaDBExt", txtPortaExt.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_Ext", "EndPointExt", txtendpointExt.Text,
                                           Application.StartupPath & "\sync360.ini")

        '----------------------------------------------------------------------------------------


        WritePrivateProfileString("Dados Loja", "CNPJ", txtcnpj.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Razao Social", txtrazao.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Apelido Loja", txtapelidoloja.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Id PDV", txtidpdv.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Id Loja", txtidloja.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Pasta Vendas", txtDiretorioArquivosEnvio.Text,
                                           Application.StartupPath & "\sync360.ini")

        ' The branch section mirrors the local one key for key, with _filiais appended to each
        ' name. Its password is the encrypted value computed earlier in the handler.
        WritePrivateProfileString("Dados_MYSQL_filiais", "CaminhoServidor_filiais", txtendmysql_filiais.Text,
                                          Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_filiais", "NomeBancoMYSQL_filiais", txtnomebancomysql_filiais.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_filiais", "SenhaMYSQL_filiais", lsU_MYSQL_senha_filiais,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_filiais", "NomeUSUARIO_filiais", txtusermysql_filiais.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_filiais", "PortaDB_filiais", txtPorta_filiais.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados_MYSQL_filiais", "EndPoint_filiais", txtendpoint_filiais.Text,
                                           Application.StartupPath & "\sync360.ini")

        ' These two folder keys go into the Dados Loja section written above, not the branch
        ' section, so readers must look for them under Dados Loja.
        WritePrivateProfileString("Dados Loja", "Pasta Sincronizacao filiais", txtDiretorioArquivosEnvio_filiais.Text,
                                           Application.StartupPath & "\sync360.ini")

        WritePrivateProfileString("Dados Loja", "Pasta Sincronizacao importar SelvaRix", txtDiretorioArquivosImportarSelvaRix.Text,
                                           Application.StartupPath & "\sync360.ini")

        ' Here the tray icon is made visible before the settings are reloaded, the reverse of the
        ' order in the Load handler.
        ntyBandeja.Visible = True
        ntyBandeja.BalloonTipText = "Inicializando..."
        ShowInTaskbar = True
        WindowState = FormWindowState.Minimized

        ' Reloading reads back the file just written, so the running settings match what was
        ' saved. Because of the Await, Hide runs only after the read finishes.
        Await CarregarConfiguracoes()
        Hide()
    End Sub

    ''' <summary>
    ''' Runs once when the form first loads. Settings are awaited before the tray icon is shown, so
    ''' the icon appears only after a successful read.
    ''' </summary>
    Private Async Sub frmprincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ImportarPath = Path.Combine(Application.StartupPath, "Importar")
        ' Path.Combine yields StartupPath\Importar. The folder is created only when missing, and
        ' before the settings are loaded.
        If Not Directory.Exists(ImportarPath) Then Directory.CreateDirectory(ImportarPath)

        Await CarregarConfiguracoes()

        ntyBandeja.Visible = True
        ntyBandeja.BalloonTipText = "Inicializando..."
        ShowInTaskbar = True
        WindowState = FormWindowState.Minimized

        ' converte a imagem no icone da notify bar
        ntyBandeja.Icon = System.Drawing.Icon.FromHandle(CType(imgList.Images(0), Bitmap).GetHicon())
        ' The tray image comes from the first entry of imgList, which must hold at least one image
        ' or the indexer throws. Hide then leaves only the tray icon in view.
        Hide()
    End Sub

End Class
