''' <summary>
''' Shows every labour code in a three-column grid and lets the user tick which ones are tied to the
''' current company and lotação, given by the shared P_EmpLotac and P_lotCodLotac values. On load,
''' the grid is sized, oLot gets its database connection, and smostragrid reads the codes one at a
''' time through oLot. Each row is marked "X" when BuscaChaveMDO finds a tie for it. Clicks toggle
''' the mark and set lModificou. On exit, if anything changed, all ties are deleted and the marked
''' rows are saved again.
''' </summary>
Friend Class f77LotacaoVinculoMDOMulti
    Dim oLot As oLotacMdo = New oLotacMdo
    Dim lsUsrPrivInd As String = ""
    Dim lTotReg As Integer
    Dim slotCodLotac As String = ""
    Dim lfLoading As Boolean
    Dim lModificou As Boolean
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
       MyBase.New()
       'This call is required by the Windows Form Designer.
       InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Only the "SAI" key does anything. Other buttons fall through to vbFinalize, which just
        ' resets the cursor.
        On Error GoTo vbErrorHandler
        Dim i As Short
        Select Case button.Key
            Case "SAI"
                If lModificou = True Then
                    With oLot
                        .CodEmpresa = P_EmpLotac
                        .CodLotacao = P_lotCodLotac
                        .TotalSet = True
                        ' Every old tie is cleared first, so after exit the saved set is exactly
                        ' the rows with a labour code that are marked "X" in column 2.
                        .ExcluiMDO()
                        ' Row 0 holds the headers, so the loop starts at 1. Spare blank rows at
                        ' the bottom have no code in column 0 and are skipped by the check below.
                        For i = 1 To grCot.Rows - 1
                            grCot.Col = 2
                            grCot.Row = i
                            If grCot.Text = "X" Then
                                .CodEmpresa = P_EmpLotac
                                .CodLotacao = P_lotCodLotac
                                grCot.Col = 0
                                If grCot.Text <> "" Then
                                    .CodMaoObra = grCot.Text
                                    .SalvaMDO()
                                End If
                            End If
                        Next i
                    End With
                End If
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select
vbFinalize:
        Me.MousePointer = 0
        Exit Sub
vbErrorHandler:
        ' Any database error is shown to the user, then Resume vbFinalize restores the cursor and
        ' the form stays open.
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume vbFinalize
        Exit Sub
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
      setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0")
        ' The connection and database type must be set here, before smostragrid queries through
        ' oLot.
        oLot.BD = HSIS.BDConexao
        oLot.TipoBanco = HSIS.BDClasse
        stBar.Width = Me.Width / 15 - 1
        stBar.Panels(1).Text = P_lotEdcLotac
        stBar.Panels(2).Text = P_lotDenom
        lModificou = False

        grCot.Cols = 3

        ' The starting row count is the grid height divided by 235 twips per row, so a height of
        ' 2350 gives 10 rows. smostragrid adds rows as needed.
        grCot.Rows = Me.grCot.Height / 235
        grCot.set_FixedAlignment(0, 5)
        grCot.set_FixedAlignment(1, 5)
        grCot.set_FixedAlignment(2, 5)
        grCot.set_ColWidth(0, 2500)
        grCot.set_ColWidth(1, 4000)
        grCot.set_ColWidth(2, 500)
        smostragrid()
    End Sub
    Private Sub Form_Paint() Handles MyBase.Paint

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = 11
        On Error Resume Next
        Me.MousePointer = 0
    End Sub
    ''' <summary>
    ''' Toggles column 2 of the clicked row and flags the form as changed, so the exit button
    ''' rewrites the ties.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        lModificou = True
        grCot.Col = 2
        lModificou = True
        If grCot.Text = "X" Then
            grCot.Text = ""
        Else
            grCot.Text = "X"
        End If
    End Sub
    Private Sub smostragrid()
        Dim i As Short
        On Error GoTo vbErrorHandler
        Me.MousePointer = 11
        grCot.Clear()
        sMontaCabec()

        With oLot
            .MontaSetMDO()
            ' A nonzero Retorno right after the query leaves only the headers in the grid.
            If .Retorno <> 0 Then
                Me.MousePointer = 0
                Exit Sub
            End If
            i = 1
            While .Retorno = 0
                grCot.Row = i
                grCot.Col = 0
                grCot.CellAlignment = 5
                grCot.Text = .MDOCodigo

                grCot.Col = 1
                grCot.CellAlignment = 5
                grCot.Text = .MDODenominacao
                grCot.Col = 2
                grCot.CellAlignment = 5
                ' The key fields are set again on each row because BuscaChaveMDO looks up the
                ' current company, lotação and labour code.
                .CodEmpresa = P_EmpLotac
                .CodLotacao = P_lotCodLotac
                .CodMaoObra = .MDOCodigo
                If .BuscaChaveMDO() Then
                    grCot.Text = "X"
                Else
                    grCot.Text = ""
                End If

                i = i + 1
                ' Keeps one spare row past the last one filled. With i = 10 and Rows = 10, Rows
                ' becomes 11.
                If i > grCot.Rows - 1 Then grCot.Rows = i + 1
                .LeProximoMDO()
                ' Lets the form repaint and respond while a long list loads.
                VBLibrary.VB6Methods.DoEvents6()
            End While
        End With
vbFinalize:
        Me.MousePointer = 0
        Exit Sub
vbErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume vbFinalize
        Exit Sub
    End Sub
    Private Sub sMontaCabec()
        grCot.Row = 0
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Cód. Mão de Obra"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "?"
    End Sub
End Class
