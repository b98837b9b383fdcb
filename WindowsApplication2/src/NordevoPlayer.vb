<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form
    'WMP DECLARAÇÕES

    Dim PosRitmoAtual As Integer
    ''' <summary>
    ''' Like every field declared with Dim here, this one is Private to the form and holds its
    ''' type's default (False, 0 or Nothing) until code assigns it.
    ''' </summary>
    Dim TocouMusica As Boolean


    Dim tImagem As Integer

    ''' <summary>
    ''' These four position fields are Long, not Integer, so assigning them from Integer control
    ''' coordinates widens without loss.
    ''' </summary>
    Dim tOldTop As Long
    Dim tOldLeft As Long
    Dim tOldTopRit As Long
    Dim tOldLeftRit As Long
    Dim MudançaRitmoAuto As Boolean

    Dim tMover As Boolean
    Dim tMoverRit As Boolean
    Dim FundoTransp As Integer


    Dim ModoTeste As Integer

    Dim MusicaTocando As Long
    Dim MusicaTocandoRitmo As Integer
    Dim MusicaTocada1 As Long
    Dim MusicaTocada2 As Long
    Dim MusicaDuracao As Double
    Dim UltTocadoEspecial As String
    Dim PosMusica As Long
    Dim MudouRitmo As Boolean
    Dim CliqueAvançar As Integer
    Dim RitmoAtual As Integer
    Dim EfeitoMudandoRitmo As Boolean
    Dim EfeitoCrossVinheta As Integer
    Dim EfeitoAvançar As Boolean
    Dim EfeitoFade As Boolean
    Dim EfeitoFadePause As Boolean
    Dim EfeitoFadeT As Integer

    Dim EstadoPlayer As Integer

    Dim EfeitoLabelArtista1 As Boolean
    Dim EfeitoLabelArtista2 As Boolean
    Dim EfeitoLabelArtista3 As Boolean

    ''' <summary>
    ''' These constants have no As clause, so each takes the Integer type of its literal. Being
    ''' constants, they cannot change at run time, unlike the Dim counters declared beside them.
    ''' </summary>
    Const EfeitoLabelArtistaDurOri = 4
    'Label Artista
    Dim EfeitoLabelArtistaDur As Integer
    Dim EfeitoLabelArtistaPos As Integer

    'Label Nome da MSC
    Const EfeitoLabelArtistaDurOri2 = 3
    Dim EfeitoLabelArtistaDur2 As Integer
    Dim EfeitoLabelArtistaPos2 As Integer
    Dim EfeitoCross As Boolean
    Dim TempoCrossIni As Double
    Dim TempoCrossFim As Double
    Dim CanalAtual As Integer
    Dim Tentativas As Integer
    Dim EfeitoDur As Integer

    Dim EndMusicaAtual As String

    Dim VolumeAtual As Integer
    Dim Carregado As Boolean
    Dim TempoCrossAtual As Integer
    Dim MudarDados As Boolean

    Friend WithEvents LabelArtista As System.Windows.Forms.Label
    Friend WithEvents LabelMusica As System.Windows.Forms.Label
    Friend WithEvents LabelDur As System.Windows.Forms.Label
    Friend WithEvents LabelData As System.Windows.Forms.Label
    Friend WithEvents HAlbum1 As MyPanel
    Friend WithEvents LabelMusica3 As System.Windows.Forms.Label
    Friend WithEvents LabelArtista3 As System.Windows.Forms.Label
    Friend WithEvents LabelMusica2 As System.Windows.Forms.Label
    Friend WithEvents LabelArtista2 As System.Windows.Forms.Label
    Friend WithEvents HAlbum2 As MyPanel
    Friend WithEvents HAlbum3 As MyPanel
    Friend WithEvents Espelho2 As MyPanel
    Friend WithEvents Espelho3 As MyPanel

    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BotaoMinimizar As MyPanel
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Volume0 As Dotnetrix.Controls.TrackBar
    Friend WithEvents Volume1 As Dotnetrix.Controls.TrackBar
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents LabelButao As System.Windows.Forms.Label
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelDwl As System.Windows.Forms.Label
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    Friend WithEvents BotaoShopping As MyPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents Timer10 As System.Windows.Forms.Timer


    ''' <summary>
    ''' The libZPlay players are private and also lack WithEvents, so only this class reaches them
    ''' and no Handles clause can bind to them.
    ''' </summary>
    Dim ZPlayer As libZPlay.ZPlay

    Dim ZPlayer2 As libZPlay.ZPlay
    Dim ZPlayer3 As libZPlay.ZPlay
    Dim JukeBoxN As Integer
    Dim NPlaylist As Integer
    Dim PlayListAtu As Long
    ' Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then no managed
            ' object may be touched. components is Nothing when the form holds no designer
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose destroys the window handle and disposes the child controls on
            ' the form.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
