Imports System.Drawing.Printing '------------> Objetos da impressão
Imports System.IO
Imports Microsoft.Win32
Partial Public Class FormSistema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once with the form and kept for its lifetime. The load, Excel, script-backup,
    ''' XML-backup and copy-backup handlers all call this same instance rather than building a new
    ''' one each time.
    ''' </summary>
    Dim r As New ClasseRotinas

    ''' <summary>
    ''' Fills the screen from a newly built ClasseAssinantes. Fixed details go into labels the user
    ''' cannot edit, and editable details go into text boxes that btnSalvar_Click writes back. Last,
    ''' the printed-form templates are loaded into their grid, so opening the form fills every area
    ''' before the user can act.
    ''' </summary>
    Private Sub FormSistema_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each load builds its own object and reads its fields once. Changes made to the
        ' subscriber row after this point do not appear until the form is opened again.
        Dim a As New ClasseAssinantes
        ' Owner, clinic, subscription expiry and main vet go into labels because the UPDATE in
        ' btnSalvar_Click has no columns for them. They are shown here but never saved from this
        ' form.
        LabelProprietario.Text = a.proprietario
        LabelClinica.Text = a.clinica
        ' The stored expiry value goes through DesinverteData before display, so the label shows
        ' the converted text, not the raw column value.
        LabelVencAssinatura.Text = r.DesinverteData(a.data_venc_assinatura)
        ' The main vet's name and registration share one label joined by " - ". A name "X" with
        ' registration "123" reads "X - 123".
        LabelVeterinarioPrincCRMV.Text = a.vet1 & " - " & a.crmv1
        ' From here to the Gmail password, each text box pairs with one SET column and one
        ' parameter in btnSalvar_Click. A box added here without both of those is shown but never
        ' stored.
        TextBoxSegVet.Text = a.vet2
        TextBoxCRMVSegVet.Text = a.crmv2
        TextBoxTercVet.Text = a.vet3
        TextBoxCRMVTercVet.Text = a.crmv3
        TextBoxEndereco.Text = a.endereco
        TextBoxBairro.Text = a.bairro
        TextBoxcep.Text = a.cep
        TextBoxFone.Text = a.fone
        ' The notice text is loaded and saved like the address fields. It travels through the same
        ' single UPDATE as every other editable box.
        TextBoxAviso.Text = a.aviso
        ' The Gmail address and password are loaded as plain text into their boxes. The UPDATE
        ' writes them back in the same form as it finds them in the boxes.
        TextBoxGmail.Text = a.gmail_email
        TextBoxSenhaGmail.Text = a.gmail_senha
        ' Runs last, after the subscriber fields are filled. Binding the grid raises
        ' DataBindingComplete, which hides columns, and SelectionChanged, which loads the current
        ' template into the editor.
        CarregaImpressos()
    End Sub

    ''' <summary>
    ''' Writes the eleven editable subscriber fields back in one UPDATE, then reports success or
    ''' failure in a message box. The fields shown in labels are not part of the statement.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Same order of calls as GravarImpresso: open, set the SQL text, build the command, add
        ' parameters, execute, close. In both places the parameters are added only after
        ' CriaComandoSQL, so keep that order when adding a column.
        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        ' The WHERE clause limits the change to the single subscriber row whose id_assinante
        ' equals VG.Id_do_Assinante, so other subscribers' rows are not touched by this statement.
        BD.ComandoSQL = "UPDATE assinantes SET vet2 = @vet2, crmv2 = @crmv2, vet3 = @vet3, crmv3 = @crmv3, endereco = @endereco, bairro = @bairro, " &
                        "cep = @cep, fone = @fone, aviso = @aviso, gmail_email = @gmail_email, gmail_senha = @gmail_senha WHERE id_assinante = @id_assinante"
        BD.CriaComandoSQL()
        ' Each name here repeats a placeholder from the statement above. A column added to the SET
        ' list needs both a new placeholder there and a matching line here.
        BD.AdicionaParametros("@vet2", TextBoxSegVet.Text)
        BD.AdicionaParametros("@crmv2", TextBoxCRMVSegVet.Text)
        BD.AdicionaParametros("@vet3", TextBoxTercVet.Text)
        BD.AdicionaParametros("@crmv3", TextBoxCRMVTercVet.Text)
        BD.AdicionaParametros("@endereco", TextBoxEndereco.Text)
        BD.AdicionaParametros("@bairro", TextBoxBairro.Text)
        BD.AdicionaParametros("@cep", TextBoxcep.Text)
        BD.AdicionaParametros("@fone", TextBoxFone.Text)
        BD.AdicionaParametros("@aviso", TextBoxAviso.Text)
        BD.AdicionaParametros("@gmail_email", TextBoxGmail.Text)
        BD.AdicionaParametros("@gmail_senha", TextBoxSenhaGmail.Text)
        ' The subscriber id comes from VG.Id_do_Assinante, the same value GravarImpresso,
        ' CriarBancoDeDados and the grid queries use. Every read and write on this form therefore
        ' targets one subscriber.
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        ' The boolean from ExecutaSQL picks the message. The success message carries the title
        ' "Sistema" and the failure message has no title.
        If BD.ExecutaSQL() Then MsgBox("Dados salvos com sucesso", , "Sistema") Else MsgBox("Falha ao executar comando.")
        ' Reached after either message, so the connection opened by Abrir is closed whether
        ' ExecutaSQL returned True or False.
        BD.Fechar()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons, and each just closes the form. There is no prompt and no
    ''' save, so unsaved edits in the subscriber boxes or the template editor are dropped.
    ''' </summary>
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click, btnSair2.Click, btnFechar1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows every column of the table named in ComboBoxBackup, limited to the current subscriber's
    ''' rows. The grid filled here is what BtnExcel exports.
    ''' </summary>
    Private Sub BtnCarregar_Click(sender As Object, e As EventArgs) Handles BtnCarregar.Click
        ' The table name is joined into the SQL text because a table name cannot be passed as a
        ' parameter. Only the subscriber filter uses a placeholder, @id_assinante, which
        ' RetornaTableDoAssinante receives inside the query string, as in CarregaImpressos.
        DataGridView1.DataSource = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT * FROM " & ComboBoxBackup.Text & " WHERE id_assinante = @id_assinante")
    End Sub

    Private Sub BtnExcel_Click(sender As Object, e As EventArgs) Handles BtnExcel.Click
        ' Exports whatever DataGridView1 holds at the moment. In this form the grid gets data only
        ' through BtnCarregar_Click, so the exported table is the last one loaded there.
        r.DataGridParaExcel(DataGridView1)
    End Sub

    ''' <summary>
    ''' Makes sure the Backup folder exists, writes the structure script, tells the user where it
    ''' went, then calls backup_script with True.
    ''' </summary>
    Private Sub BtnScripSQL_Click(sender As Object, e As EventArgs) Handles BtnScripSQL.Click
        ' This check has to run before CriarBancoDeDados, because the StreamWriter there does not
        ' create missing folders. The Exists test guards MkDir, which raises an error when the
        ' folder is already present.
        If Directory.Exists(My.Application.Info.DirectoryPath & "\Backup") = False Then MkDir(My.Application.Info.DirectoryPath & "\Backup")
        CriarBancoDeDados()
        ' The message appears before backup_script runs, so it reports only the structure script.
        ' The path it shows is the folder, not the dated file name.
        MsgBox("Foi criado o script da estrutura do banco de dados em " & My.Application.Info.DirectoryPath & "\Backup", MsgBoxStyle.OkOnly, "Backup")
        ' Runs only after the user closes the message box, because MsgBox blocks until it is
        ' answered.
        r.backup_script(True)
    End Sub

    Private Sub BtnBackupXML_Click(sender As Object, e As EventArgs) Handles BtnBackupXML.Click
        ' The table named in ComboBoxBackup is passed as text. The string TableParaXML returns
        ' becomes the message body under the title "Backup XML".
        MsgBox(r.TableParaXML(ComboBoxBackup.Text), MsgBoxStyle.OkOnly, "Backup XML")
    End Sub

    Private Sub BtnBackupCopia_Click(sender As Object, e As EventArgs) Handles BtnBackupCopia.Click
        ' No argument is passed, so this copy does not depend on the combo box, the grid or the
        ' selected template.
        r.Backup_Copia()
    End Sub

    ''' <summary>
    ''' Reloads the template list for the current subscriber, sorted by name. It is called on load
    ''' and after every save, so the grid shows what was just written.
    ''' </summary>
    Private Sub CarregaImpressos()
        ' DataBindingComplete and SelectionChanged read the columns by index, relying on the order
        ' id_impresso, nome, rtf. Changing this SELECT list means changing those indexes too.
        ImpressosDataGridView.DataSource = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT id_impresso, nome, rtf FROM impressos WHERE id_assinante = @id_assinante ORDER BY nome")
    End Sub

    Private Sub ImpressosDataGridView_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles ImpressosDataGridView.DataBindingComplete
        ' Column 0 is id_impresso and column 2 is rtf, so only nome stays visible. The hidden
        ' cells still carry their values, and SelectionChanged reads them from there.
        ImpressosDataGridView.Columns(0).Visible = False
        ImpressosDataGridView.Columns(2).Visible = False
    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit area. Its id goes into xId_Impresso for a later
    ''' UPDATE, its name into TextBoxArqBase and its decoded RTF into the rich text box.
    ''' </summary>
    Private Sub ImpressosDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles ImpressosDataGridView.SelectionChanged
        ' CurrentRow is Nothing when the grid has no rows, as for a subscriber with no templates,
        ' or while the grid is being rebound. Leaving early avoids reading cells from a row that
        ' does not exist.
        If ImpressosDataGridView.CurrentRow Is Nothing Then Exit Sub
        ' This id is what btnSalvarImp and btnEditarImp update. It changes only when the selection
        ' changes, so an edit is saved onto whichever row was selected last.
        xId_Impresso = ImpressosDataGridView.CurrentRow.Cells(0).Value
        TextBoxArqBase.Text = ImpressosDataGridView.CurrentRow.Cells(1).Value.ToString
        ' Stored as ClasseVisualizarImpPadrao reads it: ~ and | for the backslash, ¨ and ^ for the apostrophe.
        ImpressosRichTextBox.Rtf = Replace(Replace(Replace(Replace(ImpressosDataGridView.CurrentRow.Cells(2).Value.ToString, "¨", "'"), "^", "'"), "~", "\"), "|", "\")
    End Sub

    ''' <summary>
    ''' Save and Edit both run the same UPDATE, keyed by both the subscriber id and the selected
    ''' template id. Neither button creates a row; only btnCadastrarImpresso inserts.
    ''' </summary>
    Private Sub btnSalvarImp_Click(sender As Object, e As EventArgs) Handles btnSalvarImp.Click, btnEditarImp.Click
        ' Because of the AND on id_assinante, a template id that belongs to another subscriber
        ' matches no row for this one.
        GravarImpresso("UPDATE impressos SET nome = @nome, rtf = @rtf WHERE id_assinante = @id_assinante AND id_impresso = @id_impresso")
    End Sub

    ''' <summary>
    ''' A new template goes through PodeCadastrar("impressos") first. A False result returns without
    ''' touching the database or the grid.
    ''' </summary>
    Private Sub btnCadastrarImpresso_Click(sender As Object, e As EventArgs) Handles btnCadastrarImpresso.Click
        If Not r.PodeCadastrar("impressos") Then Exit Sub
        ' id_impresso is left out of the column list, so the AUTO_INCREMENT that CriarBancoDeDados
        ' declares for impressos supplies it. The name and RTF come from the edit area, whichever
        ' row was selected before.
        GravarImpresso("INSERT INTO impressos (id_assinante, nome, rtf) VALUES (@id_assinante, @nome, @rtf)")
    End Sub

    ''' <summary>
    ''' Shared write path for insert and update. It adds all four parameters whatever statement it
    ''' gets, runs the statement, reports the result, closes the connection, then reloads the grid.
    ''' </summary>
    Private Sub GravarImpresso(SQL As String)
        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        BD.ComandoSQL = SQL
        BD.CriaComandoSQL()
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        ' The INSERT text has no @id_impresso placeholder, so this value takes part only in the
        ' UPDATE. Adding all four parameters every time lets one routine serve both statements.
        BD.AdicionaParametros("@id_impresso", xId_Impresso)
        ' nome is varchar(50) in the impressos table that CriarBancoDeDados defines, so a name
        ' longer than 50 characters does not fit that column.
        BD.AdicionaParametros("@nome", TextBoxArqBase.Text)
        ' Backslashes become ~ and apostrophes become ¨ before storage, the reverse of the
        ' decoding in SelectionChanged. For example, {\rtf1 it's} is stored as {~rtf1 it¨s}. The
        ' decoding also maps | and ^, so any ~, |, ¨ or ^ in the document text itself comes back
        ' as a backslash or apostrophe after a save and reload.
        BD.AdicionaParametros("@rtf", Replace(Replace(ImpressosRichTextBox.Rtf, "\", "~"), "'", "¨"))
        ' The success message names the template from TextBoxArqBase. The grid is reloaded below
        ' in both cases.
        If BD.ExecutaSQL() Then MsgBox("Impresso salvo: " & TextBoxArqBase.Text, , "Impressos") Else MsgBox("Falha ao executar comando.")
        BD.Fechar()
        ' Reloading rebinds the grid, which fires SelectionChanged and replaces the editor
        ' contents with the row that is now current. That row may differ from the one just saved.
        CarregaImpressos()
    End Sub

    ''' <summary>
    ''' Builds one SQL script that creates the subscriber's database and all of its tables, then
    ''' writes it to a dated file in the Backup folder. It writes no data rows and sends nothing to
    ''' a server.
    ''' </summary>
    Private Sub CriarBancoDeDados()
        ' The id is placed unquoted into both the file name and the database name. It must hold
        ' only characters valid in a Windows file name and in an unquoted MySQL identifier.
        Dim Id_do_Assinante As String = VG.Id_do_Assinante
        ' The Backup folder under the application directory must already exist, because
        ' StreamWriter throws instead of creating it. A file with the same name is overwritten, so
        ' a second run on the same day replaces that day's script. Month and day are not
        ' zero-padded: month 3 and day 9 give "_3_9_", so the file names do not sort by date as
        ' plain text.
        Dim mywriter As New StreamWriter(My.Application.Info.DirectoryPath & ("\Backup\backup_assinante_" & Id_do_Assinante & "_em" & "_" & DateAndTime.Today.Year.ToString & "_" & DateAndTime.Today.Month.ToString & "_" & DateAndTime.Today.Day.ToString & "_.sql"))
        ' The whole script is built in this one string and written only at the end. Each statement
        ' ends in ';' so a MySQL client can split the file into statements.
        Dim mytext As String
        '======cria o banco de dados================
        mytext = "CREATE DATABASE /*!32312 IF NOT EXISTS*/ralsanex_assinante_" & Id_do_Assinante & " /*!40100 DEFAULT CHARACTER SET latin1 */;"
        ' USE must come after CREATE DATABASE and before any table statement, because every DROP
        ' and CREATE below names its table without a database. Without it, the script would drop
        ' and create tables in whatever database the session had selected.
        mytext = mytext & vbCrLf & "USE ralsanex_assinante_" & Id_do_Assinante & ";"

        'agendadecompromissos
        mytext = mytext & vbCrLf & "/*Table structure for table agendadecompromissos */"

        ' Each table is dropped before it is created. Running the script against an existing
        ' subscriber database therefore leaves every listed table empty, since the script holds
        ' structure only and no rows.
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS agendadecompromissos;"

        ' This is the key pattern for most tables. The primary key is the code plus id_assinante,
        ' and a separate UNIQUE KEY on the code alone means a code can never repeat, even under
        ' another subscriber. Because the code leads the primary key, that key already meets the
        ' InnoDB rule for AUTO_INCREMENT. This table has no CHARSET clause, so it takes the latin1
        ' database default.
        mytext = mytext & vbCrLf & "CREATE TABLE agendadecompromissos (" &
                                   vbCrLf & "Codigo_Compromisso int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Data varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Compromissos text," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Compromisso,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Compromisso (Codigo_Compromisso)" &
                                   vbCrLf & ") ENGINE=InnoDB; "
        ' Each empty append adds one CRLF, which leaves a blank line between table blocks in the
        ' file. Blank lines change only the layout, not what MySQL runs.
        mytext = mytext & vbCrLf & ""
        'agendatelefonica
        mytext = mytext & vbCrLf & "/*Table structure for table agendatelefonica */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS agendatelefonica;"

        ' Contact-book table with the same key pattern as agendadecompromissos but an explicit
        ' utf8 charset. Every later table also declares utf8, so agendadecompromissos is the only
        ' one left on the latin1 database default.
        mytext = mytext & vbCrLf & "CREATE TABLE agendatelefonica (" &
                                   vbCrLf & "Codigo_Nome int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Nome varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Fone varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Endereco varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Bairro varchar(40) DEFAULT NULL," &
                                   vbCrLf & "Cidade varchar(40) DEFAULT NULL," &
                                   vbCrLf & "Estado varchar(2) DEFAULT NULL," &
                                   vbCrLf & "CEP varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Email varchar(60) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Nome,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Nome (Codigo_Nome)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        ' Two blank lines here instead of one. The extra spacing is only cosmetic.
        mytext = mytext & vbCrLf & ""
        mytext = mytext & vbCrLf & ""
        'animais

        mytext = mytext & vbCrLf & "/*Table structure for table animais */"

        ' No table declares a FOREIGN KEY, so the blocks can run in any order, and the server does
        ' not check codes such as Codigo_Proprietario against the clientes table.
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS animais;"

        ' Here the primary key starts with id_assinante, so the auto-increment column
        ' Codigo_Animal does not lead it. InnoDB requires an AUTO_INCREMENT column to be the first
        ' column of some index, and only UNIQUE KEY Codigo_Animal does that here. Removing that
        ' key makes this CREATE TABLE fail. Codigo_Animal and id_assinante are unsigned in this
        ' table, while the id and code columns in the other tables are signed.
        mytext = mytext & vbCrLf & "CREATE TABLE animais (" &
                                   vbCrLf & "Codigo_Animal int(10) unsigned NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "Antigo_Codigo_Animal int(10) DEFAULT NULL," &
                                   vbCrLf & "id_assinante int(4) unsigned NOT NULL DEFAULT '0'," &
                                   vbCrLf & "Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Raca int(10) DEFAULT NULL," &
                                   vbCrLf & "NomeCompleto varchar(50) DEFAULT NULL," &
                                   vbCrLf & "NomeAnimal varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Sexo varchar(1) DEFAULT NULL," &
                                   vbCrLf & "NascDia varchar(2) DEFAULT NULL," &
                                   vbCrLf & "NascMes varchar(2) DEFAULT NULL," &
                                   vbCrLf & "NascAno varchar(4) DEFAULT NULL," &
                                   vbCrLf & "Especie varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Raca varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Peso varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Pelagem varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Identificacao varchar(15) DEFAULT NULL," &
                                   vbCrLf & "DataAlteracao varchar(10) DEFAULT NULL," &
                                   vbCrLf & "RelatorioClinico text," &
                                   vbCrLf & "DataRetorno varchar(10) DEFAULT NULL," &
                                   vbCrLf & "RetornoPara varchar(50) DEFAULT NULL," &
                                   vbCrLf & "UltimaVacina1 varchar(50) DEFAULT NULL," &
                                   vbCrLf & "ProximaVacina1 varchar(50) DEFAULT NULL," &
                                   vbCrLf & "DataDaUltimaVacina1 varchar(10) DEFAULT NULL," &
                                   vbCrLf & "DataDaProximaVacina1 varchar(10) DEFAULT NULL," &
                                   vbCrLf & "UltimaVacina2 varchar(50) DEFAULT NULL," &
                                   vbCrLf & "ProximaVacina2 varchar(50) DEFAULT NULL," &
                                   vbCrLf & "DataDaUltimaVacina2 varchar(10) DEFAULT NULL," &
                                   vbCrLf & "DataDaProximaVacina2 varchar(10) DEFAULT NULL," &
                                   vbCrLf & "RelatorioDeVacinas text," &
                                   vbCrLf & "RelatorioBanhoTosa text," &
                                   vbCrLf & "RelatorioHospedagem text," &
                                   vbCrLf & "HospedagemEntrada varchar(10) DEFAULT NULL," &
                                   vbCrLf & "HospedagemSaida varchar(10) DEFAULT NULL," &
                                   vbCrLf & "VacinaAplicadaDomicilio varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Obito varchar(1) DEFAULT NULL," &
                                   vbCrLf & "FotoAnimal varchar(50) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (id_assinante,Codigo_Animal)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Animal (Codigo_Animal)," &
                                   vbCrLf & "KEY AnimaisCodigo_Proprietario (Codigo_Proprietario)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'bthorarios
        mytext = mytext & vbCrLf & "/*Table structure for table bthorarios */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS bthorarios;"

        ' Data and Hora are text, so KEY btHorariosData orders and compares dates as strings, not
        ' as calendar dates.
        mytext = mytext & vbCrLf & "CREATE TABLE bthorarios (" &
                                   vbCrLf & "Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Data varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Hora varchar(5) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Tosador int(10) DEFAULT NULL," &
                                   vbCrLf & "Promocao varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Animal int(10) DEFAULT NULL," &
                                   vbCrLf & "Procedimento varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Procedimento int(10) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Credito varchar(15) DEFAULT NULL," &
                                   vbCrLf & "Pago varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Transporte varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Status varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Procedimento int(10) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Horarios,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY IndiceData (Codigo_Horarios)," &
                                   vbCrLf & "KEY btHorariosData (Data)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'btlembretes
        mytext = mytext & vbCrLf & "/*Table structure for table btlembretes */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS btlembretes;"

        ' Codigo_Lembrete has no AUTO_INCREMENT and defaults to 0, so whoever inserts must supply
        ' each code. A second row left at the default collides with the first on the UNIQUE KEY.
        mytext = mytext & vbCrLf & "CREATE TABLE btlembretes (" &
                                   vbCrLf & "Codigo_Lembrete int(10) NOT NULL DEFAULT '0'," &
                                   vbCrLf & "id_assinante int(4) NOT NULL DEFAULT '0'," &
                                   vbCrLf & "LEMBRETE text," &
                                   vbCrLf & "Data varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Despesa varchar(15) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Lembrete,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Lembrete (Codigo_Lembrete)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'btprecos
        mytext = mytext & vbCrLf & "/*Table structure for table btprecos */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS btprecos;"

        ' Codigo_Raca is smallint here but int(10) in racas and animais. A signed smallint holds
        ' at most 32767, so a breed code of 32768 or more does not fit this column.
        mytext = mytext & vbCrLf & "CREATE TABLE btprecos (" &
                                   vbCrLf & "Codigo_Precos int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Codigo_Raca smallint(5) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Procedimento int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Procedimento int(10) DEFAULT NULL," &
                                   vbCrLf & "Valor varchar(15) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Precos,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Precos (Codigo_Precos)," &
                                   vbCrLf & "KEY COD_RACA (Codigo_Raca)," &
                                   vbCrLf & "KEY PROCEDIMENTO (Codigo_Procedimento)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'btprocedimentos
        mytext = mytext & vbCrLf & "/*Table structure for table btprocedimentos */"
        ' The blank lines around the DROP in this block, and in convenios, estudos and vendedores,
        ' only change the file's layout. The statements run the same.
        mytext = mytext & vbCrLf & ""
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS btprocedimentos;"
        mytext = mytext & vbCrLf & ""
        ' Procedures table. Its Codigo_Procedimento is the code that bthorarios and btprecos
        ' store, alongside an Antigo_Codigo_Procedimento copy. Nothing in the schema ties those
        ' columns together.
        mytext = mytext & vbCrLf & "CREATE TABLE btprocedimentos (" &
                                   vbCrLf & "Codigo_Procedimento int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "Antigo_Codigo_Procedimento int(10) DEFAULT NULL," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Procedimento varchar(25) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Procedimento,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Procedimento (Codigo_Procedimento)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'clientes
        mytext = mytext & vbCrLf & "/*Table structure for table clientes */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS clientes;"

        ' Owner table. Codigo_Proprietario here is the code that animais, bthorarios,
        ' clin_horarios and livrocaixa store. Credito and SaldoDevedor are varchar(15), so
        ' balances must be parsed from text before any arithmetic.
        mytext = mytext & vbCrLf & "CREATE TABLE clientes (" &
                                   vbCrLf & "Codigo_Proprietario int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "NomeCompleto varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Categoria varchar(1) DEFAULT NULL," &
                                   vbCrLf & "DataAlteracao varchar(10) DEFAULT NULL," &
                                   vbCrLf & "CPF varchar(14) DEFAULT NULL," &
                                   vbCrLf & "Cidade varchar(30) DEFAULT NULL," &
                                   vbCrLf & "Estado varchar(2) DEFAULT NULL," &
                                   vbCrLf & "Endereco varchar(50) DEFAULT NULL," &
                                   vbCrLf & "EndComercial varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Bairro varchar(40) DEFAULT NULL," &
                                   vbCrLf & "CEP varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Fone varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Email varchar(60) DEFAULT NULL," &
                                   vbCrLf & "Veterinario varchar(30) DEFAULT NULL," &
                                   vbCrLf & "Credito varchar(15) DEFAULT NULL," &
                                   vbCrLf & "RelatFinanceiro text," &
                                   vbCrLf & "Devedor varchar(1) DEFAULT NULL," &
                                   vbCrLf & "ClienteBanhoTosa varchar(1) DEFAULT NULL," &
                                   vbCrLf & "DataDivida varchar(10) DEFAULT NULL," &
                                   vbCrLf & "SaldoDevedor varchar(15) DEFAULT NULL," &
                                   vbCrLf & "Lembrete varchar(100) DEFAULT NULL," &
                                   vbCrLf & "Convenio varchar(50) DEFAULT NULL," &
                                   vbCrLf & "FormaPag varchar(30) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Proprietario,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Proprietario (Codigo_Proprietario)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'clin_horarios
        mytext = mytext & vbCrLf & "/*Table structure for table clin_horarios */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS clin_horarios;"

        ' Clinic schedule. Its Codigo_Horarios has the same name as the column in bthorarios, but
        ' each table keeps its own AUTO_INCREMENT counter, so equal numbers in the two tables are
        ' unrelated rows. Veterinario is stored as a name of up to 30 characters, not as a code.
        mytext = mytext & vbCrLf & "CREATE TABLE clin_horarios (" &
                                   vbCrLf & "Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Data varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Horario varchar(5) DEFAULT NULL," &
                                   vbCrLf & "Veterinario varchar(30) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Animal int(10) DEFAULT NULL," &
                                   vbCrLf & "Procedimento varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Valor varchar(15) DEFAULT NULL," &
                                   vbCrLf & "Pago varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Domic varchar(1) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Horarios,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Horarios (Codigo_Horarios)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'contaspagar
        mytext = mytext & vbCrLf & "/*Table structure for table contaspagar */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS contaspagar;"

        ' The code leads the primary key and there is no separate unique key. Unlike most tables,
        ' the schema therefore accepts the same Codigo_ContasPagar under two different
        ' id_assinante values when codes are inserted explicitly. DtParaPgto is varchar(8), two
        ' characters shorter than the Data columns elsewhere.
        mytext = mytext & vbCrLf & "CREATE TABLE contaspagar (" &
                                   vbCrLf & "Codigo_ContasPagar int(6) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "DtParaPgto varchar(8) DEFAULT NULL," &
                                   vbCrLf & "ValorCompra varchar(11) DEFAULT NULL," &
                                   vbCrLf & "RelCompra text," &
                                   vbCrLf & "ValorDespesas varchar(11) DEFAULT NULL," &
                                   vbCrLf & "RelDespesas text," &
                                   vbCrLf & "PagoCompra varchar(1) DEFAULT NULL," &
                                   vbCrLf & "PagoDespesas varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Referente text," &
                                   vbCrLf & "PRIMARY KEY (Codigo_ContasPagar,id_assinante)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'convenios
        mytext = mytext & vbCrLf & "/*Table structure for table convenios */"
        mytext = mytext & vbCrLf & ""
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS convenios;"
        mytext = mytext & vbCrLf & ""
        ' Agreements table. clientes keeps a client's agreement as Convenio text of up to 50
        ' characters, while the name here allows 30, and no key links the two.
        mytext = mytext & vbCrLf & "CREATE TABLE convenios (" &
                                   vbCrLf & "Codigo_Convenio int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "Antigo_Codigo_Convenio int(10) DEFAULT NULL," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Convenio varchar(30) DEFAULT NULL," &
                                   vbCrLf & "Beneficio varchar(50) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Convenio,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Convenio (Codigo_Convenio)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'estudos
        mytext = mytext & vbCrLf & "/*Table structure for table estudos */"
        mytext = mytext & vbCrLf & ""
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS estudos;"
        mytext = mytext & vbCrLf & ""
        ' Study notes. Titulo allows only 20 characters and Especialidade 15, while the study body
        ' is unbounded text.
        mytext = mytext & vbCrLf & "CREATE TABLE estudos (" &
                                   vbCrLf & "Codigo_Estudo int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Especialidade varchar(15) DEFAULT NULL," &
                                   vbCrLf & "Titulo varchar(20) DEFAULT NULL," &
                                   vbCrLf & "Estudo text," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Estudo,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Estudo (Codigo_Estudo)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'ex_laboratorio
        mytext = mytext & vbCrLf & "/*Table structure for table ex_laboratorio */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS ex_laboratorio;"

        ' Minimo and Maximo are double, the only floating-point columns in the script. Amounts
        ' elsewhere are varchar and need conversion before any arithmetic.
        mytext = mytext & vbCrLf & "CREATE TABLE ex_laboratorio (" &
                                   vbCrLf & "Codigo_exame int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Especie varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Tipo varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Nome varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Minimo double DEFAULT NULL," &
                                   vbCrLf & "Maximo double DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_exame,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_exame (Codigo_exame)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'fornecedores
        mytext = mytext & vbCrLf & "/*Table structure for table fornecedores */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS fornecedores;"

        ' Supplier table. Codigo_Fornecedor here is the code that petshop stores and indexes, next
        ' to its own copied supplier name.
        mytext = mytext & vbCrLf & "CREATE TABLE fornecedores (" &
                                   vbCrLf & "Codigo_Fornecedor int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "Antigo_Codigo_Fornecedor int(10) DEFAULT NULL," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Fornecedor varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Endereco varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Bairro varchar(50) DEFAULT NULL," &
                                   vbCrLf & "CEP varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Cidade varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Telefone varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Email varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Observacoes text," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Fornecedor,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Fornecedor (Codigo_Fornecedor)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'honorarios
        mytext = mytext & vbCrLf & "/*Table structure for table honorarios */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS honorarios;"

        ' The column name Código holds a non-ASCII letter. StreamWriter writes UTF-8 by default,
        ' so the script must be run with a client character set that reads the file as UTF-8;
        ' otherwise the column is created under a different name.
        mytext = mytext & vbCrLf & "CREATE TABLE honorarios (" &
                                   vbCrLf & "Código int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Categoria smallint(5) DEFAULT NULL," &
                                   vbCrLf & "Procedimento varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Valor varchar(10) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Código,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Código (Código)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'impressos
        mytext = mytext & vbCrLf & "/*Table structure for table impressos */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS impressos;"

        ' This is the table the template grid on this form reads and GravarImpresso writes. rtf is
        ' a MySQL text column, limited to 65,535 bytes, so a long encoded document may not fit.
        mytext = mytext & vbCrLf & "CREATE TABLE impressos (" &
                                   vbCrLf & "id_impresso int(5) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "nome varchar(50) DEFAULT NULL," &
                                   vbCrLf & "rtf text," &
                                   vbCrLf & "PRIMARY KEY (id_impresso,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY id_impresso (id_impresso)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'links internet
        mytext = mytext & vbCrLf & "/*Table structure for table linksinternet */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS linksinternet;"

        ' Links table. Link allows 150 characters, the longest varchar in the script.
        mytext = mytext & vbCrLf & "CREATE TABLE linksinternet (" &
                                   vbCrLf & "Codigo_Link int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Titulo varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Link varchar(150) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Link,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Link (Codigo_Link)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'livrocaixa 
        mytext = mytext & vbCrLf & "/*Table structure for table livrocaixa */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS livrocaixa;"

        ' Entrada, Saida and Haver are varchar(12). Cash totals must be converted from text, and a
        ' value longer than 12 characters does not fit.
        mytext = mytext & vbCrLf & "CREATE TABLE livrocaixa (" &
                                   vbCrLf & "Codigo_Referente int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Data varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Cliente varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Cidade varchar(40) DEFAULT NULL," &
                                   vbCrLf & "Referente varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Veterinario varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Entrada varchar(12) DEFAULT NULL," &
                                   vbCrLf & "Saida varchar(12) DEFAULT NULL," &
                                   vbCrLf & "Haver varchar(12) DEFAULT NULL," &
                                   vbCrLf & "FormaDePgto varchar(30) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Referente,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Referente (Codigo_Referente)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'medicamentos 
        mytext = mytext & vbCrLf & "/*Table structure for table medicamentos */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS medicamentos;"

        ' Medicine catalogue. Every column except the two key columns is varchar, including dose
        ' and interval values such as DOSEVALOR (7 characters) and ADMINISTRAR_CADA (5), so any
        ' calculation on them starts from text.
        mytext = mytext & vbCrLf & "CREATE TABLE medicamentos (" &
                                   vbCrLf & "Codigo_Medicamento int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "ESPFARM varchar(50) DEFAULT NULL," &
                                   vbCrLf & "NOME varchar(35) DEFAULT NULL," &
                                   vbCrLf & "PRINCATIVO varchar(50) DEFAULT NULL," &
                                   vbCrLf & "DOSEVALOR varchar(7) DEFAULT NULL," &
                                   vbCrLf & "DOSEEM varchar(15) DEFAULT NULL," &
                                   vbCrLf & "APRESENTAC varchar(50) DEFAULT NULL," &
                                   vbCrLf & "UNIDADE_CONTEM varchar(7) DEFAULT NULL," &
                                   vbCrLf & "UNIDADE_EM varchar(15) DEFAULT NULL," &
                                   vbCrLf & "ADMINISTRAR_CADA varchar(5) DEFAULT NULL," &
                                   vbCrLf & "MEDIDA_TEMPO varchar(15) DEFAULT NULL," &
                                   vbCrLf & "PERIODO varchar(50) DEFAULT NULL," &
                                   vbCrLf & "DOSEPRINC varchar(50) DEFAULT NULL," &
                                   vbCrLf & "DOSEAPRES varchar(50) DEFAULT NULL," &
                                   vbCrLf & "USO varchar(35) DEFAULT NULL," &
                                   vbCrLf & "INDICACAO varchar(50) DEFAULT NULL," &
                                   vbCrLf & "OBSERVACAO varchar(50) DEFAULT NULL," &
                                   vbCrLf & "LABORATORI varchar(35) DEFAULT NULL," &
                                   vbCrLf & "LINHA varchar(35) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Medicamento,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Medicamento (Codigo_Medicamento)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'petshop 
        mytext = mytext & vbCrLf & "/*Table structure for table petshop */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS petshop;"

        ' Prices, stock and profit are stored as text. Data is varchar(8), the same width as
        ' DtParaPgto in contaspagar. The supplier is kept both as Codigo_Fornecedor, which is
        ' indexed, and as a copied Fornecedor name.
        mytext = mytext & vbCrLf & "CREATE TABLE petshop (" &
                                   vbCrLf & "Codigo_Item int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Produto varchar(30) DEFAULT NULL," &
                                   vbCrLf & "CodigoDeBarra varchar(20) DEFAULT NULL," &
                                   vbCrLf & "Data varchar(8) DEFAULT NULL," &
                                   vbCrLf & "Preco_Compra varchar(11) DEFAULT NULL," &
                                   vbCrLf & "Codigo_Fornecedor int(10) DEFAULT NULL," &
                                   vbCrLf & "Antigo_Codigo_Fornecedor int(10) DEFAULT NULL," &
                                   vbCrLf & "Preco_Venda varchar(11) DEFAULT NULL," &
                                   vbCrLf & "Estoque varchar(11) DEFAULT NULL," &
                                   vbCrLf & "Lucro varchar(10) DEFAULT NULL," &
                                   vbCrLf & "Calculo varchar(6) DEFAULT NULL," &
                                   vbCrLf & "Fornecedor varchar(50) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Item,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Item (Codigo_Item)," &
                                   vbCrLf & "KEY PetShopCodigo_Fornecedor (Codigo_Fornecedor)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        ' This blank line is the only separator before racas. Unlike the other blocks, racas has
        ' no structure comment line before its DROP, but the statements it adds take the same
        ' form.
        mytext = mytext & vbCrLf & ""

        'racas
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS racas;"

        ' Here, unlike the other tables, the primary key is Codigo_Raca alone and id_assinante may
        ' be NULL, so breed rows are not keyed by subscriber.
        mytext = mytext & vbCrLf & "CREATE TABLE racas (" &
                                   vbCrLf & "Codigo_Raca int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) DEFAULT NULL," &
                                   vbCrLf & " Especie varchar(15) DEFAULT NULL," &
                                   vbCrLf & "Raca varchar(50) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Raca)," &
                                   vbCrLf & " KEY RacasCodigo_Raca (Codigo_Raca)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        'receitas
        mytext = mytext & vbCrLf & "/*Table structure for table receitas */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS receitas;"

        ' Prescription table: one named text per row, under the usual key pattern.
        mytext = mytext & vbCrLf & "CREATE TABLE receitas (" &
                                   vbCrLf & "Codigo_Receita int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Nome varchar(50) DEFAULT NULL," &
                                   vbCrLf & "Receita text," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Receita,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Receita (Codigo_Receita)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'tosadores
        mytext = mytext & vbCrLf & "/*Table structure for table tosadores */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS tosadores;"

        ' Groomer list. Codigo_Tosador is the code that bthorarios stores in its own
        ' Codigo_Tosador column.
        mytext = mytext & vbCrLf & "CREATE TABLE tosadores (" &
                                   vbCrLf & "Codigo_Tosador int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Tosador varchar(30) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Tosador,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Tosador (Codigo_Tosador)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'usuarios 
        mytext = mytext & vbCrLf & "/*Table structure for table usuarios */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS usuarios;"

        ' Senha is varchar(6). In strict SQL mode MySQL rejects a longer value; otherwise it cuts
        ' the value to six characters. NivelAcesso holds a single character.
        mytext = mytext & vbCrLf & "CREATE TABLE usuarios (" &
                                   vbCrLf & "Cod_Usuario int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Usuario varchar(50) DEFAULT NULL," &
                                   vbCrLf & "NivelAcesso varchar(1) DEFAULT NULL," &
                                   vbCrLf & "Profissao varchar(25) DEFAULT NULL," &
                                   vbCrLf & "Senha varchar(6) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Cod_Usuario,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Cod_Usuario (Cod_Usuario)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'vacinas 
        mytext = mytext & vbCrLf & "/*Table structure for table vacinas */"

        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS vacinas;"

        ' IndiceVacinas makes a vaccine name unique across the whole table regardless of
        ' id_assinante, so two subscribers cannot store the same name. MySQL still lets several
        ' rows hold NULL in Vacina.
        mytext = mytext & vbCrLf & "CREATE TABLE vacinas (" &
                                   vbCrLf & "Codigo_Vacina int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Vacina varchar(50) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Vacina,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Vacina (Codigo_Vacina)," &
                                   vbCrLf & "UNIQUE KEY IndiceVacinas (Vacina)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        mytext = mytext & vbCrLf & ""
        'vendedores
        mytext = mytext & vbCrLf & "/*Table structure for table vendedores */"
        mytext = mytext & vbCrLf & ""
        mytext = mytext & vbCrLf & "DROP TABLE IF EXISTS vendedores;"
        mytext = mytext & vbCrLf & ""
        ' Seller list, the last table in the script. After it only a trailing blank line is added
        ' before the file is written.
        mytext = mytext & vbCrLf & "CREATE TABLE vendedores (" &
                                   vbCrLf & "Codigo_Vendedor int(10) NOT NULL AUTO_INCREMENT," &
                                   vbCrLf & "id_assinante int(4) NOT NULL," &
                                   vbCrLf & "Vendedor varchar(25) DEFAULT NULL," &
                                   vbCrLf & "PRIMARY KEY (Codigo_Vendedor,id_assinante)," &
                                   vbCrLf & "UNIQUE KEY Codigo_Vendedor (Codigo_Vendedor)" &
                                   vbCrLf & ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"
        ' Leaves the file ending with a line break after the last statement.
        mytext = mytext & vbCrLf & ""
        ' The script reaches the file only here, in a single write, so nothing is written if
        ' building the string fails earlier.
        mywriter.Write(mytext)
        ' Close flushes the writer's buffer to disk and releases the file. Until it runs, the file
        ' may be incomplete and held open against other programs.
        mywriter.Close()

    End Sub

End Class
