<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is WithEvents, which is what lets a Handles clause elsewhere in the
    ''' class name it. Assigning a new object to one of these fields unhooks those handlers from the
    ''' old object and hooks them to the new one. Renaming a field breaks every Handles clause that
    ''' names it.
    ''' </summary>
    Friend WithEvents btnHotelExcel As Button
    Friend WithEvents RelatorioClinicoTextBox As TextBox
    Friend WithEvents TabPageAnamnese As TabPage
    Friend WithEvents DataGridViewRelatVac As DataGridView
    Friend WithEvents VacinaAplicadaDomicilioCheckBox As CheckBox
    Friend WithEvents DataDaProximaVacina1TextBox As TextBox
    Friend WithEvents ProximaVacina1ComboBox As ComboBox
    Friend WithEvents UltimaVacina1ComboBox As ComboBox
    Friend WithEvents DataDaUltimaVacina1TextBox As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataDaProximaVacina2TextBox As TextBox
    Friend WithEvents ProximaVacina2ComboBox As ComboBox
    Friend WithEvents UltimaVacina2ComboBox As ComboBox
    Friend WithEvents DataDaUltimaVacina2TextBox As TextBox
    Friend WithEvents ButtonVacExcluir As Button
    Friend WithEvents ButtonVacAdicionar As Button
    Friend WithEvents ButtonVacAplicEditar As Button
    Friend WithEvents TabPageVacinas As TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHotelExcluir As System.Windows.Forms.Button
    Friend WithEvents btnHotelAdicionar As System.Windows.Forms.Button
    Friend WithEvents btnHotelEditar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewHotel As System.Windows.Forms.DataGridView
    Friend WithEvents btnTosaExcel As System.Windows.Forms.Button
    Friend WithEvents btnTosaExcluir As System.Windows.Forms.Button
    Friend WithEvents btnTosaCadastrar As Button
    Friend WithEvents TabPageHotel As TabPage
    Friend WithEvents btnAlterarProp As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents TabControlanimais As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAnimal As System.Windows.Forms.TabPage
    Friend WithEvents btnCastracoes As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents SuperficieCorporeaTextBox As TextBox
    Friend WithEvents txtIdade As TextBox
    Friend WithEvents NomeAnimalTextBox As TextBox
    Friend WithEvents SexoTextBox As TextBox
    Friend WithEvents NascDiaTextBox As TextBox
    Friend WithEvents NascMesTextBox As TextBox
    Friend WithEvents NascAnoTextBox As TextBox
    Friend WithEvents PesoTextBox As TextBox
    Friend WithEvents IdentificacaoTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents EspecieComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    ''' <summary>
    ''' Here the namespace path starts at Windows.Forms while most fields use System.Windows.Forms.
    ''' Both reach the same types only while nothing inside Velneza is itself named Windows.
    ''' </summary>
    Friend WithEvents cmbAnos As Windows.Forms.ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FotoAnimalComboBox As Windows.Forms.ComboBox
    Friend WithEvents PelagemComboBox As Windows.Forms.ComboBox
    Friend WithEvents ObitoCheckBox As Windows.Forms.CheckBox
    Friend WithEvents RacaComboBox As Windows.Forms.ComboBox
    Friend WithEvents FotoAnimalPictureBox As Windows.Forms.PictureBox
    Friend WithEvents TabPageTosa As System.Windows.Forms.TabPage
    Friend WithEvents btnTosaEditar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTosa As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageAnexos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnVisualizarImpresso As System.Windows.Forms.Button
    Friend WithEvents ComboBoxImpressos As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExcluirImagem As System.Windows.Forms.Button
    Friend WithEvents btnInserirImagem As System.Windows.Forms.Button
    Friend WithEvents btnVisualizarImagem As System.Windows.Forms.Button
    Friend WithEvents ComboBoxImagens As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnExcluirAnexo As System.Windows.Forms.Button
    Friend WithEvents btnInserirAnexo As System.Windows.Forms.Button
    Friend WithEvents BtnVisualizarAnexo As System.Windows.Forms.Button
    Friend WithEvents ComboBoxAnexos As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Friend fields are reachable from any code in the same assembly, not only this form, so
    ''' changing a type or name here can break callers outside this class.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnProp As Button
    Friend WithEvents btnTabHonor As Button
    Friend WithEvents btnEmailVac As Button
    Friend WithEvents btnPreencCartVac As Button
    Friend WithEvents btnManual As Button
    Friend WithEvents btnExLab As Button
    Friend WithEvents btnpetshop As Button
    Friend WithEvents btnAuxAnam As Button
    Friend WithEvents btnRecRapida As Button
    Friend WithEvents btnDoses As Button
    Friend WithEvents btnmedicamentos As Button
    Friend WithEvents TextBoxNomeCompleto As TextBox
    Friend WithEvents TabPageAtendimentos As TabPage
    Friend WithEvents btnHoraMarcadaExcluir As Button
    Friend WithEvents btnHoraMarcadaAgendar As Button
    Friend WithEvents btnHoraMarcadaEditar As Button
    Friend WithEvents DataGridViewHoraMarcada As DataGridView
    Friend WithEvents Label7 As Label
    Friend WithEvents btnDieta As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents BtnReceitas As Button
    Friend WithEvents TabPageContab As TabPage
    Friend WithEvents Label11 As Label
    Friend WithEvents btnExcelContasRec As Button
    Friend WithEvents btnEcluirContasRec As Button
    Friend WithEvents btnAdicionarContasRec As Button
    Friend WithEvents btnEditarContasRec As Button
    Friend WithEvents DataGridViewContasReceber As DataGridView
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents btnExcelLivroCaixa As Button
    Friend WithEvents ButtonExcluiLivroCaixa As Button
    Friend WithEvents ButtonCadastraLivroCaixa As Button
    Friend WithEvents ButtonEditaLivroCaixa As Button
    Friend WithEvents DataGridViewRelatFinanc As System.Windows.Forms.DataGridView
    Friend WithEvents ConvenioComboBox As ComboBox
    Friend WithEvents VeterinarioComboBox As ComboBox
    Friend WithEvents RelatFinanceiroTextBox As TextBox
    Friend WithEvents BtnCalendario1 As Button
    Friend WithEvents BtnCalendario2 As Button
    Friend WithEvents LabelAnimal As Label

    ''' <summary>
    ''' Class-level Dim is Private, so these ids belong to this form instance only and stay Nothing
    ''' until assigned; two open copies of the form each keep their own pair.
    ''' </summary>
    Dim id_Animal, id_Cliente As String
    ''' <summary>
    ''' Stays Nothing until assigned; Visual Basic's = operator treats a Nothing string as equal to
    ''' an empty string, while String.Equals and Is do not.
    ''' </summary>
    Dim Acao As String
    ''' <summary>
    ''' Starts as Nothing; any member access through it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim r As ClasseRotinas
    ''' <summary>
    ''' Being a Boolean field it starts False on every new form instance, so anything gated by it
    ''' runs once per instance until the flag is set to True.
    ''' </summary>
    Dim JaCarregadoAnexos As Boolean 'var criada pq qdo abre a form nao carrega anexos
    ''' <summary>
    ''' Private to this instance and Nothing until assigned, like the ids above.
    ''' </summary>
    Dim xUsuario As String
End Class
