' Stand-in for CRToolBar80, the maker's form toolbar control: CRTBAR is a row of buttons in fixed
' places (Sair, Incluir, Editar, Excluir, Salvar, Cancelar, Selecionar, Imprimir and two spare ones),
' set by a digit string (CR_SetBarra) or one by one (CR_SetBotao); a mouse click on an enabled button,
' or CR_ClicaBotao on any button, raises Clicado with a VB6Button whose Key names the button.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRToolBar80

    ''' <summary>A toolbar button, by its place in the bar (1 SAI, 2 a separator, 3 INCLUI, 4 EDITA, 5 EXCLUI,
    ''' 6 SALVA, 7 CANCELA, 8 SELECT, 9 IMPRIME, 10 and 11 the spare buttons of CR_SetBarra's places 8 and 9).
    ''' The forms name the same button many ways.</summary>
    Public Enum crEnumTBBotoes
        ' INCLUI
        crTBBtNovoItem = 3 : btManuNovo = 3 : crTBIncluir = 3 : btNovo = 3 : crNovo = 3 : tbNovo = 3
        cadIncluir = 3
        ' EDITA
        crTBBtAlterar = 4 : crTBAltera = 4 : crTBAlterar = 4 : crTBEditar = 4 : crTBEdita = 4 : crtxChange = 4
        crEdita = 4 : Editar = 4 : tbEdita = 4 : tbbEdita = 4 : TBABREREGISTRO = 4 : COD_EXIBIR = 4
        btManuInserir = 4 : btAbrir = 4 : crALTERA = 4 : tbAlterar = 4 : CrTBBAlterar = 4 : TBBotaoEdita = 4
        bMdfd = 4 : crTBCorrige = 4 : crTBEnter = 4 : crConsulta = 4 : crRefresh = 4 : cr_ConAvanca = 4
        btnIrTela = 4 : cadDetalhe = 4 : tbBtnInfo = 4 : crTBBtConsultar = 4
        ' btNovoAba: the button that opens a listed record in the edit tab (disabled over an empty list)
        btNovoAba = 4
        ' EXCLUI
        crtbExclui = 5 : TBTTOLIMP = 5
        ' SALVA
        crtxSave = 6 : crTBSalva = 6 : crTBGravar = 6 : crTBConfirma = 6 : COD_GRAVAR = 6 : crSalva = 6
        crGrava = 6 : crTBSalvar = 6 : TBBotaoGrava = 6 : TBBsalva = 6 : tbGravar = 6 : tbBtnOK = 6
        crBTSalvar = 6 : CrTBBGravar = 6 : btGravar = 6 : crTBBotao_Salva = 6 : tbSalvar = 6 : TBSalva = 6
        crTBBtOutros = 6
        ' CANCELA (back to the list, undo, reload)
        crTBCancela = 7 : crtxUndo = 7 : crCancela = 7 : COD_CANCELAR = 7 : crTBCancelar = 7 : TBBcancela = 7
        tbCANCELA = 7 : tbBtnCancel = 7 : NovaPesquisa = 7 : TBBotaoCancela = 7 : TBDESFAZ = 7
        crTBLimpaCampos = 7 : crTBRecarrega = 7 : crRetornaLista = 7 : Atualizar = 7 : tbProximo = 7
        crTBBotao_Cancela = 7 : crTBDesfazer = 7 : cadfechar = 7 : tbbAtualiza = 7 : crTBConsulta = 7
        tbPesquisar = 7 : tbCancelar = 7 : crCancel = 7 : crtbLIMPA = 7 : btnIrGrid = 7 : cr_ConOK = 7
        crFind = 7 : tbBuscar = 7 : crTBDesiste = 7 : crTBFechar = 7 : btCancela = 7 : TBTTOSALV = 7
        ' IMPRIME
        TBTTOIMPR = 9 : CRBotaoProximo = 9
    End Enum

    ''' <summary>A button's state, as the digits of CR_SetBarra: 1 enabled, 2 shown but disabled.</summary>
    Public Enum crEnumTBBotaoStatus
        crHabilitado = 1 : HABILITADO = 1 : crTBEnabled = 1 : TBHabilita = 1 : crTBbtEnabled = 1
        crEnabled = 1 : crtbBotaoHabilitado = 1 : crTBNormal = 1 : tbAtivo = 1 : tbBtnHabilitado = 1
        crTBHabilitado = 1 : TBBOTAOATIVO = 1 : CRBotaoHabilitado = 1 : crTBStHabilitado = 1
        crTBBotaoStatus_Ativo = 1
        crTBBtStDesabilitado = 2 : TBDESAB = 2 : crtbBotaoDesabilitado = 2 : CRBotaoDesabilitado = 2
        stDesabilitado = 2
    End Enum

    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>An enabled button was clicked; button.Key is SAI, INCLUI, EDITA, EXCLUI, SALVA, CANCELA,
        ''' SELECT, IMPRIME, BOTAO8 or BOTAO9.</summary>
        Public Event Clicado(ByVal button As VBLibrary.VB6Button)

        Private Const SELECAO As Integer = 8
        Private Shared ReadOnly Chaves As String() = {"", "SAI", "", "INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "SELECT", "IMPRIME", "BOTAO8", "BOTAO9"}
        Private Shared ReadOnly Titulos As String() = {"", "Sair", "", "Incluir", "Editar", "Excluir", "Salvar", "Cancelar", "Selecionar", "Imprimir", "Opção 8", "Opção 9"}
        Private Shared ReadOnly Cores As Color() = {Color.Empty, Color.Firebrick, Color.Empty, Color.SeaGreen, Color.SteelBlue, Color.IndianRed, Color.DarkGreen, Color.DarkOrange, Color.Teal, Color.DimGray, Color.SlateGray, Color.SlateGray}

        Private ReadOnly mBarra As New ToolStrip
        ' State of each button by its index (0 hidden, 1 enabled, 2 shown but disabled).
        Private ReadOnly mEstado(11) As Integer
        ' Buttons whose Clicado is running: a click on the same button from inside its handler does nothing.
        Private ReadOnly mEmCurso As New HashSet(Of Integer)
        Private mPermiteSelecao As Boolean
        Private mAlign As Integer

        Public Sub New()
            mBarra.Dock = DockStyle.Fill
            mBarra.GripStyle = ToolStripGripStyle.Hidden
            mBarra.RenderMode = ToolStripRenderMode.System
            mBarra.CanOverflow = False
            For i As Integer = 1 To 11
                Dim lItem As ToolStripItem
                If i = 2 Then
                    lItem = New ToolStripSeparator
                Else
                    Dim lBotao As New ToolStripButton(Titulos(i)) With {
                        .Image = Icone(Titulos(i), Cores(i)),
                        .TextImageRelation = TextImageRelation.ImageAboveText,
                        .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText,
                        .ToolTipText = Titulos(i)}
                    Dim lIndice As Integer = i
                    AddHandler lBotao.Click, Sub() Clica(lIndice)
                    lItem = lBotao
                End If
                lItem.Tag = "Key" & vbCr & Chaves(i) & vbLf
                mBarra.Items.Add(lItem)
            Next
            Controls.Add(mBarra)
            mEstado(1) = 1
            mEstado(2) = 1
            Aplica()
        End Sub

        Private Shared Function Icone(ByVal pTitulo As String, ByVal pCor As Color) As Image
            Dim lBmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(lBmp), lPincel As New SolidBrush(pCor), lFonte As New Font("Arial", 8, FontStyle.Bold)
                g.Clear(Color.Transparent)
                g.FillEllipse(lPincel, 0, 0, 15, 15)
                g.DrawString(pTitulo.Substring(0, 1), lFonte, Brushes.White, 2, 1)
            End Using
            Return lBmp
        End Function

        ' Shows and enables each button as its state says; SELECT shows only while selection is allowed.
        Private Sub Aplica()
            For i As Integer = 1 To 11
                Dim lItem As ToolStripItem = mBarra.Items(i - 1)
                lItem.Available = mEstado(i) <> 0 AndAlso (i <> SELECAO OrElse mPermiteSelecao)
                lItem.Enabled = mEstado(i) = 1
            Next
        End Sub

        ''' <summary>Sets the buttons by place: INCLUI, EDITA, EXCLUI, SALVA, CANCELA, SELECT, IMPRIME and the
        ''' spare buttons 8 and 9; per place 1 enabled, 2 shown but disabled, 0 hidden. Places past the end
        ''' of the string are hidden. Sair is always there.</summary>
        Public Sub CR_SetBarra(ByVal Barra As String)
            Barra = If(Barra, "")
            For lPos As Integer = 1 To 9
                Dim lDigito As Char = If(lPos <= Barra.Length, Barra(lPos - 1), "0"c)
                mEstado(lPos + 2) = If(lDigito = "1"c, 1, If(lDigito = "2"c, 2, 0))
            Next
            Aplica()
        End Sub

        ''' <summary>Sets one button: 1 enabled, 2 shown but disabled, 0 hidden.</summary>
        Public Sub CR_SetBotao(ByVal Botao As Integer, ByVal Status As Integer)
            If Botao < 1 OrElse Botao > 11 OrElse Botao = 2 Then Exit Sub
            mEstado(Botao) = If(Status = 1, 1, If(Status = 2, 2, 0))
            Aplica()
        End Sub

        ''' <summary>True when the button is shown and enabled.</summary>
        Public Function CR_BotaoAtivo(ByVal Botao As Integer) As Boolean
            If Botao < 1 OrElse Botao > 11 OrElse Botao = 2 Then Return False
            Dim lItem As ToolStripItem = mBarra.Items(Botao - 1)
            Return lItem.Available AndAlso lItem.Enabled
        End Function

        ''' <summary>Runs the button's work from code, whether it is shown or enabled: Clicado is raised unless
        ''' the button's own Clicado is already running.</summary>
        Public Sub CR_ClicaBotao(ByVal Botao As Integer)
            If Botao >= 1 AndAlso Botao <= 11 AndAlso Botao <> 2 Then Clica(Botao)
        End Sub

        Private Sub Clica(ByVal pIndice As Integer)
            If Not mEmCurso.Add(pIndice) Then Exit Sub
            Try
                RaiseEvent Clicado(New VBLibrary.VB6Button(mBarra.Items(pIndice - 1)))
            Finally
                mEmCurso.Remove(pIndice)
            End Try
        End Sub

        ''' <summary>Shows the titles under the icons (True) or the icons alone (False).</summary>
        Public Sub CR_MostraTitulo(ByVal Mostra As Boolean)
            For Each lItem As ToolStripItem In mBarra.Items
                If TypeOf lItem Is ToolStripButton Then
                    lItem.DisplayStyle = If(Mostra, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
                End If
            Next
        End Sub

        ''' <summary>Whether the SELECT button (place 6 of CR_SetBarra) may be shown.</summary>
        Public Property CR_PermiteSelecao As Boolean
            Get
                Return mPermiteSelecao
            End Get
            Set(ByVal value As Boolean)
                mPermiteSelecao = value
                Aplica()
            End Set
        End Property

        ''' <summary>The newer look of the bar; it changes nothing here.</summary>
        Public Property CR_ModeloNovo As Boolean

        Public Property AutoRedraw As Boolean

        ''' <summary>VB6 alignment (0 none, 1 top, 2 bottom, 3 left, 4 right), applied as Dock.</summary>
        Public Property Align As Integer
            Get
                Return mAlign
            End Get
            Set(ByVal value As Integer)
                mAlign = value
                Dock = If(value = 1, DockStyle.Top, If(value = 2, DockStyle.Bottom, If(value = 3, DockStyle.Left, If(value = 4, DockStyle.Right, DockStyle.None))))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

''' <summary>The toolbar library's button places that the program uses unqualified.</summary>
Public Module CRToolBarConstantes
    Public Const TB_Cancelar As Integer = CRToolBar80.crEnumTBBotoes.tbCancelar
    Public Const TB_Pesquisar As Integer = CRToolBar80.crEnumTBBotoes.tbPesquisar
End Module
