Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace Global.CRToolBar80

    ''' <summary>
    ''' The screens' toolbar. CR_SetBarra(mask) chooses the buttons shown: one "0"/"1" per button, in
    ''' the fixed order INCLUI, ALTERA, EXCLUI, GRAVA, CANCELA, LOCALIZA, IMPRIME (a missing character
    ''' counts as "0"; the report screens pass "0000001": print only). SAI (close the screen) is always
    ''' shown, at the end. A click raises Clicado with a VB6Button whose Key is the button's key.
    ''' Clica(Key) does what a click does, for code and tests; the ToolStrip is Barra.
    ''' </summary>
    Public Class CRTBAR
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Clicado(ByVal Button As VBLibrary.VB6Button)

        ''' <summary>Key and caption of the buttons chosen by the mask, in mask order.</summary>
        Private Shared ReadOnly mBotoes As String(,) = {
            {"INCLUI", "Incluir"},
            {"ALTERA", "Alterar"},
            {"EXCLUI", "Excluir"},
            {"GRAVA", "Gravar"},
            {"CANCELA", "Cancelar"},
            {"LOCALIZA", "Localizar"},
            {"IMPRIME", "Imprimir"}}
        Private Const KEY_SAI As String = "SAI"
        ''' <summary>Image size without and with captions: the bar keeps its height (39 on the screens) either way.</summary>
        Private Const TAM_IMAGEM As Integer = 24
        Private Const TAM_IMAGEM_TITULO As Integer = 16
        Private Const ALTURA_PADRAO As Integer = 39

        Private ReadOnly mBarra As ToolStrip
        Private ReadOnly mItens As New Dictionary(Of String, ToolStripItem)(StringComparer.Ordinal)
        Private ReadOnly mSeparador As ToolStripSeparator
        Private mAlign As VBLibrary.VBRUN.AlignConstants = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Private mAutoRedraw As Boolean
        Private mMostraTitulo As Boolean
        Private mMascara As String = ""

        Public Sub New()
            MyBase.New()
            mBarra = New ToolStrip With {
                .Name = "tbBarra",
                .Dock = DockStyle.Fill,
                .GripStyle = ToolStripGripStyle.Hidden,
                .CanOverflow = False,
                .ShowItemToolTips = True,
                .ImageScalingSize = New Size(TAM_IMAGEM, TAM_IMAGEM)}
            Dim i As Integer
            For i = 0 To mBotoes.GetUpperBound(0)
                mBarra.Items.Add(fCriaBotao(mBotoes(i, 0), mBotoes(i, 1)))
            Next
            mSeparador = New ToolStripSeparator With {.Name = "sepSai"}
            mBarra.Items.Add(mSeparador)
            mBarra.Items.Add(fCriaBotao(KEY_SAI, "Sair"))
            Controls.Add(mBarra)
            Dock = DockStyle.Top
            Height = ALTURA_PADRAO
            CR_SetBarra("")
            sAjustaTitulos()
        End Sub

        Private Function fCriaBotao(ByVal Key As String, ByVal Titulo As String) As ToolStripButton
            Dim btn As New ToolStripButton With {
                .Name = "btn" & Key,
                .Text = Titulo,
                .ToolTipText = Titulo,
                .Image = New Bitmap(TAM_IMAGEM, TAM_IMAGEM),
                .ImageScaling = ToolStripItemImageScaling.None,
                .Tag = "Key" & ChrW(13) & Key}
            AddHandler btn.Click, AddressOf sBotao_Click
            mItens.Add(Key, btn)
            Return btn
        End Function

        Private Sub sBotao_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Clicado(New VBLibrary.VB6Button(DirectCast(sender, ToolStripItem)))
        End Sub

        ''' <summary>The ToolStrip holding the buttons (named "btn" &amp; Key, e.g. btnIMPRIME).</summary>
        Public ReadOnly Property Barra As ToolStrip
            Get
                Return mBarra
            End Get
        End Property

        ''' <summary>The mask last given to CR_SetBarra.</summary>
        Public ReadOnly Property Mascara As String
            Get
                Return mMascara
            End Get
        End Property

        ''' <summary>Shows the buttons of the mask ("1" shown, anything else hidden) and SAI.</summary>
        Public Sub CR_SetBarra(ByVal Mascara As String)
            Dim i As Integer
            Dim bAlgum As Boolean
            mMascara = If(Mascara, "")
            For i = 0 To mBotoes.GetUpperBound(0)
                Dim bMostra As Boolean = (i < mMascara.Length AndAlso mMascara.Chars(i) = "1"c)
                fItem(mBotoes(i, 0)).Available = bMostra
                If bMostra Then bAlgum = True
            Next
            mSeparador.Available = bAlgum
            fItem(KEY_SAI).Available = True
        End Sub

        ''' <summary>Shows (True) or hides the buttons' captions under their images.</summary>
        Public Sub CR_MostraTitulo(ByVal Mostra As Boolean)
            mMostraTitulo = Mostra
            sAjustaTitulos()
        End Sub

        ''' <summary>
        ''' Does what a click on the button does: raises Clicado. Nothing happens (False) when the
        ''' button is not in the bar or is disabled.
        ''' </summary>
        Public Function Clica(ByVal Key As String) As Boolean
            Dim it As ToolStripItem = fItem(Key)
            If it Is Nothing OrElse Not it.Available OrElse Not it.Enabled Then Return False
            RaiseEvent Clicado(New VBLibrary.VB6Button(it))
            Return True
        End Function

        ''' <summary>True when the button of that key is shown by the current mask.</summary>
        Public Function BotaoVisivel(ByVal Key As String) As Boolean
            Dim it As ToolStripItem = fItem(Key)
            Return it IsNot Nothing AndAlso it.Available
        End Function

        ''' <summary>VB6 Align: vbAlignTop docks the bar on top, vbAlignBottom at the bottom.</summary>
        Public Property Align As VBLibrary.VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(ByVal value As VBLibrary.VBRUN.AlignConstants)
                mAlign = value
                Select Case value
                    Case VBLibrary.VBRUN.AlignConstants.vbAlignTop : Dock = DockStyle.Top
                    Case VBLibrary.VBRUN.AlignConstants.vbAlignBottom : Dock = DockStyle.Bottom
                    Case Else : Dock = DockStyle.None
                End Select
            End Set
        End Property

        ''' <summary>VB6 AutoRedraw: the bar paints from a buffer.</summary>
        Public Property AutoRedraw As Boolean
            Get
                Return mAutoRedraw
            End Get
            Set(ByVal value As Boolean)
                mAutoRedraw = value
                DoubleBuffered = value
            End Set
        End Property

        Private Function fItem(ByVal Key As String) As ToolStripItem
            Dim it As ToolStripItem = Nothing
            If Key Is Nothing OrElse Not mItens.TryGetValue(Key, it) Then Return Nothing
            Return it
        End Function

        ''' <summary>Captions under smaller images, or larger images alone: the bar's height stays.</summary>
        Private Sub sAjustaTitulos()
            Dim it As ToolStripItem
            Dim iTam As Integer = If(mMostraTitulo, TAM_IMAGEM_TITULO, TAM_IMAGEM)
            mBarra.SuspendLayout()
            mBarra.ImageScalingSize = New Size(iTam, iTam)
            For Each it In mBarra.Items
                If TypeOf it Is ToolStripButton Then
                    If it.Image IsNot Nothing Then it.Image.Dispose()
                    it.Image = New Bitmap(iTam, iTam)
                    If mMostraTitulo Then
                        it.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                        it.TextImageRelation = TextImageRelation.ImageAboveText
                    Else
                        it.DisplayStyle = ToolStripItemDisplayStyle.Image
                    End If
                End If
            Next
            mBarra.ResumeLayout()
        End Sub

        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
