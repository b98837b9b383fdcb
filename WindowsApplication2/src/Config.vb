<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImagemPersonalizada As System.Windows.Forms.TextBox
    ''' <summary>
    ''' OpenFileDialog1 is a component, not a control placed on the form; after ShowDialog, its
    ''' FileName is meaningful only when the result is DialogResult.OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' GroupRadioAI is the only GroupBox whose name does not follow the GroupBoxN pattern; the
    ''' IGrupoA, IGrupoB and IGrupoC TextBoxes follow it.
    ''' </summary>
    Friend WithEvents GroupRadioAI As System.Windows.Forms.GroupBox
    Friend WithEvents IGrupoC As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents IGrupoB As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents IGrupoA As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboRadioAI As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ComboEngine, like ComboRadioAI, is a ComboBox; code reading SelectedItem gets Nothing when
    ''' no entry is chosen.
    ''' </summary>
    Friend WithEvents ComboEngine As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckDesabilitarAvancar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckMono As System.Windows.Forms.CheckBox
    Friend WithEvents CheckVinhetaAvulsa As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJukeBox As System.Windows.Forms.CheckBox
    Friend WithEvents AjusteVolumeVinheta As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents TempoDwl As System.Windows.Forms.TextBox
    Friend WithEvents CheckDesabilitarAvancarV As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Fourteen TextBoxes, textHoraFim7 down to textHoraFim1 and then textHoraIni7 down to
    ''' textHoraIni1, form pairs through the shared digit, with their Labels interleaved; all are
    ''' free text, so any time value must be parsed and checked by the code that reads it.
    ''' </summary>
    Friend WithEvents textHoraFim7 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim6 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim5 As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim4 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim3 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim2 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents textHoraFim1 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni7 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni6 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni5 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni4 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni3 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni2 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni1 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The unnumbered textHoraFim and textHoraIni are separate fields from the numbered seven pairs
    ''' above, so changing one set does not affect the other.
    ''' </summary>
    Friend WithEvents textHoraFim As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents textHoraIni As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckDesabilitarBotao is the last control declared; it is a two-state CheckBox unless
    ''' ThreeState is turned on, and then CheckState should be read instead of Checked.
    ''' </summary>
    Friend WithEvents CheckDesabilitarBotao As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' tMRitmo is declared without As, so it is an Object array with bounds 0 to 1 and 0 to 23: two
    ''' rows of 24 slots, 48 elements, each Nothing at first. The 24 slots match the count of NRitmo
    ''' controls above. Declared with Dim at class level, it is Private to Config.
    ''' </summary>
    Dim tMRitmo(1, 23)
    ''' <summary>
    ''' MudarDados is a Private Boolean that starts as False on every new Config instance; nothing
    ''' in this declaration sets or reads it.
    ''' </summary>
    Dim MudarDados As Boolean

    ''' <summary>
    ''' The constructor's only step is InitializeComponent; the control fields stay Nothing until
    ''' they are assigned, so a field initializer that touched a control would run too early and
    ''' fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
