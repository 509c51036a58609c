Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormSistema
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared WithEvents, so Handles clauses can attach event handlers to
    ''' it, and Friend, so other code in the same assembly can reach it.
    ''' </summary>
    Friend WithEvents ConveniosDataGridView As Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Types written as Windows.Forms and as System.Windows.Forms name the same control classes, so
    ''' the two spellings mix freely.
    ''' </summary>
    Friend WithEvents TabSistema As System.Windows.Forms.TabControl
    Friend WithEvents TabPageGeral As System.Windows.Forms.TabPage
    Friend WithEvents btnFechar1 As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents TextBoxAviso As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxcep As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEndereco As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTercVet As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCRMVSegVet As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCRMVTercVet As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFone As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBairro As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSegVet As System.Windows.Forms.TextBox
    Friend WithEvents LabelVeterinarioPrincCRMV As System.Windows.Forms.Label
    Friend WithEvents LabelProprietario As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabArquivosBase As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxArqBase As System.Windows.Forms.TextBox
    ''' <summary>
    ''' OpenFileDialog1 and FolderBrowserDialog1 are components rather than controls placed on the
    ''' form, yet as WithEvents fields they can still raise events into Handles clauses.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxGmail As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSenhaGmail As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnVacPosCampos As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSair2 As System.Windows.Forms.Button
    Friend WithEvents TabPageBackup As System.Windows.Forms.TabPage
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents TabPageLogin As Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents TextBoxNovoEmailLogin2 As Windows.Forms.TextBox
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents TextBoxNovoEmailLogin1 As Windows.Forms.TextBox
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents TextBoxEmailLogin As Windows.Forms.TextBox
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents btnSalvarNovoEmailLogin As Windows.Forms.Button
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents btnSalvarNovaSenhaLogin As Windows.Forms.Button
    Friend WithEvents TextBoxNovaSenhaLogin2 As Windows.Forms.TextBox
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents TextBoxNovaSenhaLogin1 As Windows.Forms.TextBox
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents TextBoxSenhaLogin As Windows.Forms.TextBox
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents btnSairLogin As Windows.Forms.Button
    Friend WithEvents ImpressosDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents btnSalvarImp As System.Windows.Forms.Button
    Friend WithEvents btnEditarImp As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the TextBox fields, this RichTextBox can hold formatted RTF text.
    ''' </summary>
    Friend WithEvents ImpressosRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCadastrarImpresso As System.Windows.Forms.Button
    Friend WithEvents TabPageAtualizacao As System.Windows.Forms.TabPage
    Friend WithEvents BtnVideo As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageVersaoAnt As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnVersaoAntVerConteudo As System.Windows.Forms.Button
    Friend WithEvents btnVersaoAntLocalizarBcoDados As System.Windows.Forms.Button
    Friend WithEvents RalsanexMDBTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnVersaoAntRecBcoDados As System.Windows.Forms.Button
    Friend WithEvents lblMensagemVersaoAnterior As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPastas As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnTransfRetorno As System.Windows.Forms.Button
    Friend WithEvents btnRecuperaDevedores As System.Windows.Forms.Button
    Friend WithEvents LabelVencAssinatura As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelClinica As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TabPageVersoes As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnScripSQL As System.Windows.Forms.Button
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents BtnCarregar As System.Windows.Forms.Button
    Friend WithEvents ComboBoxBackup As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageAnexos As System.Windows.Forms.TabPage
    Friend WithEvents BtnSalvarPastaAnexo As System.Windows.Forms.Button
    Friend WithEvents TextBoxPastaAnexo As System.Windows.Forms.TextBox
    Friend WithEvents BtnDefinirPastaAnexo As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnBackupCopia As System.Windows.Forms.Button
    Friend WithEvents TabPageLogotipo As System.Windows.Forms.TabPage
    Friend WithEvents BtnEditarLogotipo As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelLogotipo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnBackupXML As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared without bounds, DadosConfig stays Nothing until an array is assigned; Dim at class
    ''' level makes these four fields Private.
    ''' </summary>
    Dim DadosConfig() As String
    ''' <summary>
    ''' Both strings start as Nothing until code assigns them.
    ''' </summary>
    Dim xSenhaLogin As String
    Dim xEmailLogin As String
    ''' <summary>
    ''' Starts at 0 until code assigns it.
    ''' </summary>
    Dim xId_Impresso As Integer
End Class
