' Imports a semicolon-separated LinhaNegProj.TXT from the directory in TxtCaminho, where each line
' moves a LINHA_NEGOCIO_PROJETO row from its current cost centre, business line and project to new
' ones. Validation runs first. It reads the file twice, once to count lines and once to check each
' line against the database, and writes every problem through a CRGerenciadorResumos object. The
' import button (cmdComando(1)) is enabled only by a validation that finds no errors, and editing
' the path or finishing an import disables it again. The import rereads the file and, per line,
' either replaces the matching row inside a transaction or inserts a new one.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Statements
Imports VBLibrary.VB6Enums
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6FileMethods
Imports VBLibrary.VB6ArrayMethods
Imports VBLibrary.VB6Structures
Imports VBLibrary.Events
Partial Friend Class f77ImpLinhaNegProj
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Calls the VB6Form base constructor and then InitializeComponents, which wraps the designer
    ''' setup in ObjectIsInitializing and builds the cmdComando control array from cmdComando_000
    ''' (index 0, validate) and cmdComando_001 (index 1, import).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdComando = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdComando_000, cmdComando_001})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' One line of LinhaNegProj.TXT, its eight fields split at ";" (see f77LayoutLinhNegProj): C001
    ''' the project company, C002 the lotação, C003 to C005 the current cost centre, business line and
    ''' project, C006 to C008 the new ones.
    ''' </summary>
    Private Structure LinhaNegProj
        ''' <summary>
        ''' C001 is used as CodEmpProjeto in every LINHA_NEGOCIO_PROJETO query and as CodEmpresa
        ''' when the new project is looked up in PROJETO_LINHA_NEGOCIO.
        ''' </summary>
        Dim C001 As String
        Dim C002 As String
        Dim C003 As String
        Dim C004 As String
        Dim C005 As String
        ''' <summary>
        ''' C006 to C008 may be empty; the import then keeps the matching current value (C003, C004
        ''' or C005) in the row it writes.
        ''' </summary>
        Dim C006 As String
        Dim C007 As String
        Dim C008 As String
    End Structure

    ' Dobra as aspas simples de um valor usado dentro de uma instrução SQL
    Private Function fSqlTexto(ByVal sValor As String) As String
        ' Every file field placed inside quotes in the SQL below passes through here, for example
        ' O'BRIEN becomes O''BRIEN, so the quote does not end the literal early.
        Return Replace(sValor, "'", "''")
    End Function

    ''' <summary>
    ''' Validation pass: counts the lines, checks each one for field count, field length, the
    ''' existence of the current row and of the new codes, and a clash with an already existing
    ''' target row. It then enables or disables the import button according to whether any error was
    ''' logged. It reads the file and the database but writes nothing to the database.
    ''' </summary>
    Public Sub sValidaLinhaNegProj()
        On Error GoTo ErrorHandler
        ' Late-bound log collector created below; every error message for the file goes through
        ' its CR_GravaTexto, and CR_ExibeResumo shows the result.
        Dim oResumos As Object 'Variável de CadGer Resumos
        Dim objRSTemp As ADODB.Recordset
        ' Filled by the first pass only; it is the total shown as "n/lReg" and the divisor for the
        ' progress step.
        Dim lReg As Integer 'Conta o numero de registros da importação
        Dim lRegProc As Integer 'Conta os registro que foram processados
        Dim fsFile As Short 'Criando um file system
        Dim TP_LinhaNegProj As LinhaNegProj
        Dim sLinha As String ' Guarda toda a linha do Arquivo texto
        Dim tSQL As String 'String com os comandos SQL
        Dim Reg_Estrutura() As String ' Variável array para armazenar os Itens
        Dim impProgresso As Single
        Dim iCampo As Short
        Dim lIniErro As Short 'Valor que indica o tratamento de erro
        ' PriErro is per line and makes sure the "Linha Processada" header is written once, before
        ' that line's first message. lReg_Erro is for the whole file and decides the outcome at
        ' the end.
        Dim PriErro As Boolean
        Dim lReg_Erro As Boolean

        ' First pass only counts lines; their text is thrown away. The file is closed so the
        ' second pass can reopen it from the start.
        fsFile = FreeFile6(0)
        FileOpen6(fsFile, TxtCaminho.Text & "LinhaNegProj.TXT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Do While Not EOF6(fsFile)
            lReg = lReg + 1
            sLinha = FileLineInput6(fsFile)
        Loop
        FileClose6(fsFile)

        CR77Lib.oErr.CR_HideStaticMsg("")
        ' The log name prefix and station number set here are the same ones used at the end to
        ' build the LinhaNegProj_LOG file name shown to the user.
        oResumos = New CRResMgr80.CRGerenciadorResumos
        With oResumos
            .CR_DirTemp = TxtCaminho.Text
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNomeAleatorio
            .CR_NomeArquivo = "LinhaNegProj_LOG"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de erros "
        End With

        If lReg > 0 Then
            impProgresso = 100 / lReg
            fsFile = FreeFile6(0)
            FileOpen6(fsFile, TxtCaminho.Text & "LinhaNegProj.TXT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Do While Not EOF6(fsFile)
                ' Cleared for each line so every line with errors gets its own header.
                PriErro = False
                lRegProc = lRegProc + 1
                ' Seta o label de titulo
                CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de LinhaNegProj -> " & lRegProc & "/" & lReg
                CR77Lib.oProgresso.CR_SetProgresso("", lRegProc * impProgresso)
                sLinha = FileLineInput6(fsFile)
                ' With no limit (-1) every ";" splits, so a line with a trailing ";" gets an extra
                ' empty element and fails the count check below.
                Reg_Estrutura = Split6(sLinha, ";", -1, CompareMethod.Binary)
                ' A valid line has exactly eight fields, so UBound must be 7. With any other
                ' number of fields, the remaining checks and the blank separator line are skipped.
                If UBound6(Reg_Estrutura, 1) <> 7 Then
                    ' Same header pattern used before every message in this loop: write "Linha
                    ' Processada: n" once, then the message, then mark the file as failed.
                    If Not PriErro Then
                        oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                        PriErro = True
                    End If
                    oResumos.CR_GravaTexto("Erro: Estrutura do arquivo incorreta")
                    lReg_Erro = True
                    GoTo Prox_Arquivo
                End If
                With TP_LinhaNegProj
                    ' Trim removes surrounding blanks so that a field of only spaces becomes ""
                    ' and is treated as not given by the checks below.
                    .C001 = Trim(Reg_Estrutura(0)) & ""
                    .C002 = Trim(Reg_Estrutura(1)) & ""
                    .C003 = Trim(Reg_Estrutura(2)) & ""
                    .C004 = Trim(Reg_Estrutura(3)) & ""
                    .C005 = Trim(Reg_Estrutura(4)) & ""
                    .C006 = Trim(Reg_Estrutura(5)) & ""
                    .C007 = Trim(Reg_Estrutura(6)) & ""
                    .C008 = Trim(Reg_Estrutura(7)) & ""
                End With

                With TP_LinhaNegProj
                    ' The length limit is checked on C006 whatever the database holds; C007 and
                    ' C008 are length-checked only once their code has been found.
                    If Len6(TP_LinhaNegProj.C006) > 17 Then
                        iCampo = 6
                        If Not PriErro Then
                            oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                            PriErro = True
                        End If
                        oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Campo deve ter o tamanho máximo de 17 caracteres!")
                        lReg_Erro = True
                    End If
                    'Valida a existencia do cadastro principal
                    tSQL = "SELECT * FROM LINHA_NEGOCIO_PROJETO WHERE CodEmpLotac = '" & CR77Lib.P_EmpLotac & "'"
                    tSQL = tSQL & " AND Codlotacao = '" & fSqlTexto(TP_LinhaNegProj.C002) & "'"
                    tSQL = tSQL & " AND CodEmpCCusto = '" & CR77Lib.P_EmpCCusto & "'"
                    tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C003) & "'"
                    tSQL = tSQL & " AND CodEmpLinha = '000'"
                    tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C004) & "'"
                    tSQL = tSQL & " AND CodEmpProjeto = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                    tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C005) & "'"
                    ' Each query reuses objRSTemp, so the previous recordset is closed first.
                    If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                    objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                    ' EOF right after Execute means no row matched; this is reported as field 001.
                    If objRSTemp.EOF Then
                        iCampo = 1
                        If Not PriErro Then
                            oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                            PriErro = True
                        End If
                        oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Cadastro Não Encontrado!")
                        lReg_Erro = True
                    End If
                    'Valida o Centro de custo novo
                    If TP_LinhaNegProj.C006 <> "" Then
                        tSQL = "SELECT * FROM CENTRO_CUSTO WHERE ccuCodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C006) & "'"
                        tSQL = tSQL & " AND ccuCodEmpresa = '" & CR77Lib.P_EmpCCusto & "'"
                        If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                        objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                        If Not objRSTemp.EOF Then
                            If Len6(TP_LinhaNegProj.C006) > 17 Then
                                iCampo = 6
                                If Not PriErro Then
                                    oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                    PriErro = True
                                End If
                                oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Campo deve ter o tamanho máximo de 17 caracteres!")
                                lReg_Erro = True
                            End If
                        Else
                            iCampo = 6
                            If Not PriErro Then
                                oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                PriErro = True
                            End If
                            oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Centro de Custo Não Cadastrado!")
                            lReg_Erro = True
                        End If
                    End If
                    'Valida a linha Negocio Nova
                    If TP_LinhaNegProj.C007 <> "" Then
                        tSQL = "SELECT * FROM LINHA_NEGOCIO WHERE CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C007) & "'"
                        tSQL = tSQL & " AND CodEmpresa = '000'"
                        If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                        objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                        If Not objRSTemp.EOF Then
                            If Len6(TP_LinhaNegProj.C007) > 17 Then
                                iCampo = 7
                                If Not PriErro Then
                                    oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                    PriErro = True
                                End If
                                oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Campo deve ter o tamanho máximo de 17 caracteres!")
                                lReg_Erro = True
                            End If
                        Else
                            iCampo = 7
                            If Not PriErro Then
                                oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                PriErro = True
                            End If
                            oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Linha Negócio Não Cadastrado!")
                            lReg_Erro = True
                        End If
                    End If
                    'Valida o cadastro de projeto Projeto
                    If TP_LinhaNegProj.C008 <> "" Then
                        tSQL = "SELECT * FROM PROJETO_LINHA_NEGOCIO WHERE CodEmpresa = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                        tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C008) & "'"
                        If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                        objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                        If Not objRSTemp.EOF Then
                            If Len6(TP_LinhaNegProj.C008) > 17 Then
                                iCampo = 8
                                If Not PriErro Then
                                    oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                    PriErro = True
                                End If
                                oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Campo deve ter o tamanho máximo de 17 caracteres!")
                                lReg_Erro = True
                            End If
                        Else
                            iCampo = 8
                            If Not PriErro Then
                                oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                PriErro = True
                            End If
                            oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Projeto Não Cadastrado!")
                            lReg_Erro = True
                        End If
                    End If

                    'Valida Se ja existe algum cadastro com estes códigos
                    tSQL = "SELECT * FROM LINHA_NEGOCIO_PROJETO WHERE CodEmpLotac = '" & CR77Lib.P_EmpLotac & "'"
                    tSQL = tSQL & " AND Codlotacao = '" & fSqlTexto(TP_LinhaNegProj.C002) & "'"
                    tSQL = tSQL & " AND CodEmpCCusto = '" & CR77Lib.P_EmpCCusto & "'"
                    tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C003) & "'"
                    tSQL = tSQL & " AND CodEmpLinha = '000'"
                    tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C004) & "'"
                    tSQL = tSQL & " AND CodEmpProjeto = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                    tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C005) & "'"

                    If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                    objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                    ' An absent current row has already been logged as field 001 above, so no
                    ' clash check is made for it.
                    If objRSTemp.EOF Then
                    Else
                        tSQL = "SELECT * FROM LINHA_NEGOCIO_PROJETO WHERE CodEmpLotac = '" & CR77Lib.P_EmpLotac & "'"
                        tSQL = tSQL & " AND Codlotacao = '" & fSqlTexto(TP_LinhaNegProj.C002) & "'"
                        tSQL = tSQL & " AND CodEmpCCusto = '" & CR77Lib.P_EmpCCusto & "'"
                        If TP_LinhaNegProj.C006 = "" Then
                            tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C003) & "'"
                        Else
                            tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C006) & "'"
                        End If
                        tSQL = tSQL & " AND CodEmpLinha = '000'"
                        If TP_LinhaNegProj.C007 = "" Then
                            tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C004) & "'"
                        Else
                            tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C007) & "'"
                        End If
                        tSQL = tSQL & " AND CodEmpProjeto = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                        If TP_LinhaNegProj.C008 = "" Then
                            tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C005) & "'"
                        Else
                            tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C008) & "'"
                        End If

                        If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                        objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                        If Not objRSTemp.EOF Then
                            iCampo = 0
                            If Not PriErro Then
                                oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
                                PriErro = True
                            End If
                            oResumos.CR_GravaTexto("Campo " & Format6(iCampo, "000", 0, 0) & ": Não foi possível atualizar este cadastro, já existe um cadastro com os novos campos!")
                            lReg_Erro = True
                        End If
                    End If
                End With
                ' A blank line separates this line's messages from the next one's, and is written
                ' only when the line had errors.
                If PriErro Then oResumos.CR_GravaTexto("")
' Target of the field-count jump, which skips all database checks for that line.
Prox_Arquivo:
            Loop

            ' Closes the progress display once all lines are done; the cleanup under Fechando
            ' calls CR_Termina again.
            CR77Lib.oProgresso.CR_Termina()

        Else
            ' An empty file counts as a failed validation, so the import stays disabled.
            oResumos.CR_GravaTexto("Nenhum registro no arquivo")
            lReg_Erro = True
        End If
        ' With errors, the user is told where the log is, import is disabled and the summary is
        ' shown. Without errors, import is enabled and a log file left by an earlier run for this
        ' station is deleted.
        If lReg_Erro Then
            ' The file name suffix is the station number padded to four digits, for example
            ' station 7 gives "00007", Right 4 gives "0007", so the name is
            ' LinhaNegProj_LOG0007.TXT; numbers longer than four digits keep only their last four.
            MsgBox6("Ocorreram erros na validação do arquivo LinhaNegProj.TXT." & vbCrLf & "Foi criado o arquivo LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT contendo log de erros da validação em:" & vbCrLf & UCase(TxtCaminho.Text) & " ", MsgBoxStyle.Critical, "Crítica")
            cmdComando(1).Enabled = False
            oResumos.CR_ExibeResumo()
        Else
            cmdComando(1).Enabled = True
            ' Dir6 returns "" when no such file exists, so Kill runs only on an existing file.
            If Dir6(TxtCaminho.Text & "LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT", FileAttribute.Normal) <> "" Then
                Kill(TxtCaminho.Text & "LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT")
            End If
        End If

' Reached both by falling through from the normal path and from the error handler. It is also
' where the file opened for the second pass gets closed, because the loop does not close it.
Fechando:
        If objRSTemp IsNot Nothing Then objRSTemp.Close()
        objRSTemp = Nothing
        CR77Lib.oProgresso.CR_Termina()
        CR77Lib.oErr.CR_HideStaticMsg("")
        If fsFile <> 0 Then
            FileClose6(fsFile)
        End If
        Exit Sub

ErrorHandler:
        ' CR_TrataErros decides what happens next: a result of 5 continues at the statement after
        ' the one that failed; anything else jumps to the cleanup and leaves.
        lIniErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sValidaLinhaNegProj - Linha: " & Erl())
        If lIniErro = 5 Then
            Resume Next
        End If
        Resume Fechando
        Resume
    End Sub

    ''' <summary>
    ''' Import pass: for each line it replaces the matching LINHA_NEGOCIO_PROJETO row with one
    ''' carrying the new codes, or inserts the row when none matches. A failing line is logged and
    ''' skipped, and the loop goes on with the next line. It relies on validation having been run,
    ''' because it repeats none of those checks.
    ''' </summary>
    Private Sub sImportaLinhaNegProj()
        Dim oResumos As Object 'Variável de CadGer Resumos

        On Error GoTo ErrorHandlerNovaImportação

        Dim fsFile As Short 'Criando um file system
        Dim sLinha As String ' Guarda toda a linha do Texto
        Dim lReg As Integer 'Conta o numero de registros da importação
        Dim Reg_Estrutura() As String ' Variável array para armazenar os Itens
        Dim impProgresso As Single
        Dim TP_LinhaNegProj As LinhaNegProj ' Dependências
        Dim iCampo As New VBLibrary.VB6FixedString(2)
        Dim tSQL As String  'String com os comandos SQL
        Dim PriErro As Boolean
        Dim lReg_Erro As Boolean
        Dim lRegProc As Integer 'Conta os registro que foram processados
        Dim objRSTemp As ADODB.Recordset
        Dim objRSRegistro As ADODB.Recordset
        Dim bTrans As Boolean

        ' Same line-counting pass as in validation, giving the total and the progress step.
        fsFile = FreeFile6(0)
        FileOpen6(fsFile, TxtCaminho.Text & "LinhaNegProj.TXT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        Do While Not EOF6(fsFile)
            lReg = lReg + 1
            sLinha = FileLineInput6(fsFile)
        Loop
        FileClose6(fsFile)

        CR77Lib.oErr.CR_HideStaticMsg("")
        oResumos = New CRResMgr80.CRGerenciadorResumos 'Criando um novo gerenciador de resumos
        With oResumos
            .CR_DirTemp = TxtCaminho.Text
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNomeAleatorio
            .CR_NomeArquivo = "LinhaNegProj_LOG"
            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CR_Titulo = "Log de erros "
        End With

        If lReg > 0 Then
            impProgresso = 100 / lReg
            fsFile = FreeFile6(0)
            FileOpen6(fsFile, TxtCaminho.Text & "LinhaNegProj.TXT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Do While Not EOF6(fsFile)
                PriErro = False
                lRegProc = lRegProc + 1
                ' Seta o label de titulo
                CR77Lib.oProgresso.CR_iTituloProcesso = "Importando LinhaNegProj -> " & lRegProc & "/" & lReg
                CR77Lib.oProgresso.CR_SetProgresso("", lRegProc * impProgresso)

                sLinha = FileLineInput6(fsFile)
                ' The field count is not checked here. A line with fewer than eight fields raises
                ' an index error below, which the handler logs before moving to the next line.
                Reg_Estrutura = Split6(sLinha, ";", -1, CompareMethod.Binary)
                With TP_LinhaNegProj
                    .C001 = Trim(Reg_Estrutura(0)) & ""
                    .C002 = Trim(Reg_Estrutura(1)) & ""
                    .C003 = Trim(Reg_Estrutura(2)) & ""
                    .C004 = Trim(Reg_Estrutura(3)) & ""
                    .C005 = Trim(Reg_Estrutura(4)) & ""
                    .C006 = Trim(Reg_Estrutura(5)) & ""
                    .C007 = Trim(Reg_Estrutura(6)) & ""
                    .C008 = Trim(Reg_Estrutura(7)) & ""
                End With
                ' Same current-row key as the validation lookup; whether it matches chooses
                ' between replacing and inserting.
                tSQL = "SELECT * FROM LINHA_NEGOCIO_PROJETO WHERE CodEmpLotac = '" & CR77Lib.P_EmpLotac & "'"
                tSQL = tSQL & " AND Codlotacao = '" & fSqlTexto(TP_LinhaNegProj.C002) & "'"
                tSQL = tSQL & " AND CodEmpCCusto = '" & CR77Lib.P_EmpCCusto & "'"
                tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C003) & "'"
                tSQL = tSQL & " AND CodEmpLinha = '000'"
                tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C004) & "'"
                tSQL = tSQL & " AND CodEmpProjeto = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C005) & "'"

                If objRSTemp IsNot Nothing Then objRSTemp.Close() : objRSTemp = Nothing
                objRSTemp = CR77LibLogin.HSIS.BDConexao.Execute(tSQL, , 0)

                ' Delete and insert run in one transaction so the old row is not lost if the
                ' insert fails. bTrans tells the handler that a rollback is needed.
                If Not objRSTemp.EOF Then
                    CR77LibLogin.HSIS.BDConexao.BeginTrans()
                    bTrans = True
                    ' Removes the current row using exactly the key that was just found.
                    tSQL = "DELETE FROM LINHA_NEGOCIO_PROJETO WHERE CodEmpLotac = '" & CR77Lib.P_EmpLotac & "'"
                    tSQL = tSQL & " AND Codlotacao = '" & fSqlTexto(TP_LinhaNegProj.C002) & "'"
                    tSQL = tSQL & " AND CodEmpCCusto = '" & CR77Lib.P_EmpCCusto & "'"
                    tSQL = tSQL & " AND CodCentroCusto = '" & fSqlTexto(TP_LinhaNegProj.C003) & "'"
                    tSQL = tSQL & " AND CodEmpLinha = '000'"
                    tSQL = tSQL & " AND CodLinha = '" & fSqlTexto(TP_LinhaNegProj.C004) & "'"
                    tSQL = tSQL & " AND CodEmpProjeto = '" & fSqlTexto(TP_LinhaNegProj.C001) & "'"
                    tSQL = tSQL & " AND CodProjeto = '" & fSqlTexto(TP_LinhaNegProj.C005) & "'"

                    Call CR77LibLogin.HSIS.BDConexao.Execute(tSQL)

                    ' Inserts the replacement. Each new code falls back to its current value when
                    ' empty, for example C006 = "" and C003 = "CC10" keep CodCentroCusto 'CC10',
                    ' while CodEmpLinha stays '000'.
                    tSQL = "INSERT INTO  LINHA_NEGOCIO_PROJETO "
                    tSQL = tSQL & "("
                    tSQL = tSQL & "CodEmpLotac, "
                    tSQL = tSQL & "Codlotacao, "
                    tSQL = tSQL & "CodEmpCCusto, "
                    tSQL = tSQL & "CodCentroCusto, "
                    tSQL = tSQL & "CodEmpLinha, "
                    tSQL = tSQL & "CodLinha, "
                    tSQL = tSQL & "CodEmpProjeto, "
                    tSQL = tSQL & "CodProjeto"
                    tSQL = tSQL & ")"
                    tSQL = tSQL & " VALUES "
                    tSQL = tSQL & "("
                    tSQL = tSQL & "'" & CR77Lib.P_EmpLotac & "', "
                    tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C002) & "',"
                    tSQL = tSQL & "'" & CR77Lib.P_EmpCCusto & "', "
                    If TP_LinhaNegProj.C006 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C003) & "', "
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C006) & "', "
                    End If
                    tSQL = tSQL & "'000', "
                    If TP_LinhaNegProj.C007 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C004) & "', "
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C007) & "', "
                    End If
                    tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C001) & "',"
                    If TP_LinhaNegProj.C008 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C005) & "'"
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C008) & "'"
                    End If
                    tSQL = tSQL & ")"

                    Call CR77LibLogin.HSIS.BDConexao.Execute(tSQL)
                    CR77LibLogin.HSIS.BDConexao.CommitTrans()
                    bTrans = False
                Else
                    tSQL = "INSERT INTO  LINHA_NEGOCIO_PROJETO "
                    tSQL = tSQL & "("
                    tSQL = tSQL & "CodEmpLotac, "
                    tSQL = tSQL & "Codlotacao, "
                    tSQL = tSQL & "CodEmpCCusto, "
                    tSQL = tSQL & "CodCentroCusto, "
                    tSQL = tSQL & "CodEmpLinha, "
                    tSQL = tSQL & "CodLinha, "
                    tSQL = tSQL & "CodEmpProjeto, "
                    tSQL = tSQL & "CodProjeto"
                    tSQL = tSQL & ")"
                    tSQL = tSQL & " VALUES "
                    tSQL = tSQL & "("
                    tSQL = tSQL & "'" & CR77Lib.P_EmpLotac & "', "
                    tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C002) & "',"
                    tSQL = tSQL & "'" & CR77Lib.P_EmpCCusto & "', "

                    If TP_LinhaNegProj.C006 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C003) & "', "
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C006) & "', "
                    End If

                    tSQL = tSQL & "'000', "
                    If TP_LinhaNegProj.C007 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C004) & "', "
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C007) & "', "
                    End If
                    tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C001) & "',"
                    If TP_LinhaNegProj.C008 = "" Then
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C005) & "'"
                    Else
                        tSQL = tSQL & "'" & fSqlTexto(TP_LinhaNegProj.C008) & "'"
                    End If
                    tSQL = tSQL & ")"

                    Call CR77LibLogin.HSIS.BDConexao.Execute(tSQL)
                End If

' Reached by normal flow and by the handler's Resume. PriErro can be True here only after the
' handler has logged this line, so the blank separator follows only failed lines.
Prox_Arquivo:

                If PriErro Then oResumos.CR_GravaTexto("")
            Loop
            CR77Lib.oProgresso.CR_Termina()
        Else
            oResumos.CR_GravaTexto("Nenhum registro no arquivo")
            lReg_Erro = True
        End If
        ' Same log-name and stale-log handling as in validation. The import button is disabled by
        ' the caller, not here.
        If lReg_Erro Then
            MsgBox6("Ocorreram erros na validação do arquivo LinhaNegProj.TXT." & vbCrLf & "Foi criado o arquivo LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT contendo log de erros da importação em:" & vbCrLf & UCase(TxtCaminho.Text) & " ", MsgBoxStyle.Critical, "Crítica")
            oResumos.CR_ExibeResumo()
        Else
            ' apaga se ja existe o log
            If Dir6(TxtCaminho.Text & "LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT", FileAttribute.Normal) <> "" Then
                Kill(TxtCaminho.Text & "LinhaNegProj_LOG" & VB.Right(String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT")
            End If
        End If
        ' Cleanup for the normal path; it also closes the file handle of the second pass, which
        ' the loop leaves open.
        CR77Lib.oErr.CR_HideStaticMsg("")
        CR77Lib.oProgresso.CR_Termina()
        If objRSTemp IsNot Nothing Then objRSTemp.Close()
        objRSTemp = Nothing
        If objRSRegistro IsNot Nothing Then objRSRegistro.Close()
        objRSRegistro = Nothing
        If fsFile <> 0 Then
            FileClose6(fsFile)
        End If
        Exit Sub

' Rolls back a half-done replacement, logs the line number, the error and the SQL text that was
' being run, and then resumes at Prox_Arquivo so the rest of the file is still imported.
ErrorHandlerNovaImportação:
        If bTrans Then CR77LibLogin.HSIS.BDConexao.RollbackTrans() : bTrans = False
        If Not PriErro Then
            oResumos.CR_GravaTexto("Linha Processada: " & lRegProc)
            PriErro = True
        End If
        oResumos.CR_GravaTexto("Erro: " & Err.Number & " - " & Err.Description & vbCrLf & "Instrução SQL: " & tSQL)
        lReg_Erro = True
        Resume Prox_Arquivo
        Resume

    End Sub

    ''' <summary>
    ''' Opens the file dialog (Action = 1) starting in the system temp directory and keeps only the
    ''' directory part of the chosen file in TxtCaminho. The file name itself is ignored, because
    ''' both passes always read LinhaNegProj.TXT.
    ''' </summary>
    Private Sub CmdBusca_Click() Handles CmdBusca.Click
        Dim lIniErro As Short 'Valor que indica o tratamento de erro

        On Error GoTo ErrorHandler
        With CR77LibConfig.oCmdDialog
            .CancelError = True
            .DialogTitle = "Selecione Diretório Origem"
            .Filter = "*.TXT | *.TXT"
            .InitDir = CR77LibLogin.HSIS.DiretorioTemp
            .Action = 1
            ' The directory is everything before the file title, for example FileName
            ' "C:\DADOS\X.TXT" and FileTitle "X.TXT" give InStr = 10, so Mid takes 9 characters,
            ' "C:\DADOS\", and the trailing backslash lets the file name be appended directly.
            TxtCaminho.Text = UCase(Mid(.FileName, 1, InStr(.FileName, .FileTitle) - 1))
        End With

ProxSub:
        Exit Sub

ErrorHandler:
        If Err.Number = 32755 Then ' cancelar a Janela Abrir Arquivo
            Resume ProxSub
        End If
        ' Any error other than a cancel goes to CR_TrataErros; a result of 5 retries from the next
        ' statement, anything else leaves the sub.
        lIniErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: cmdBusca_Click")
        If lIniErro = 5 Then
            Resume Next
        End If
        Resume ProxSub
    End Sub

    ''' <summary>
    ''' Toolbar handler: only the "SAI" key does anything, unloading the form; the listed edit keys
    ''' match a Case that has no statements, so they are ignored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        Dim iResposta As Short
10000:  On Error GoTo ERRO_Goto
10005:
10010:  Select Case Button.Key
            Case "SAI"
10015:          Unload6(Me)
10020:      Case "INCLUI", "EXCLUI", "EDITA", "SALVA", "CANCELA", "IMPRIME"
10025:
10030:  End Select
10035:  Exit Sub
10040:
' CR_ExibeErros shows the error with the button key; a result of 5 continues with the next
' statement, otherwise control goes to the Exit Sub numbered 10035.
ERRO_Goto:
10045:  iResposta = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "CRTBAR1_Clicado - Botão: " & Button.Key & " - Linha: " & Erl(), 0)
10050:  If iResposta = 5 Then
            Resume Next
        End If
10055:  Resume 10035
    End Sub

    ''' <summary>
    ''' Sets the help context and toolbar state and starts with the system temp directory in
    ''' uppercase as the source directory.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CRTBAR1.CR_SetBarra("000000000")
        TxtCaminho.Text = UCase(CR77LibLogin.HSIS.DiretorioTemp)
    End Sub

    ''' <summary>
    ''' Cancel = -1 stops the form from closing while a form named "frmSelDir" is among the open
    ''' forms; otherwise Cancel is left unchanged.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' eso pode acusar a queda na variável frmPanitula
        ' o problema é que o panitulabase foi declarado como oculto
        ' e neste caso quando o painitula é exibido nao pode apresentar
        ' erro

        Dim Frm As Short

        For Frm = 0 To VisualBasic6_Support.Forms6.Count - 1
            If VisualBasic6_Support.Forms6.Item(Frm).Name = "frmSelDir" Then
                Cancel = -1
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

    ''' <summary>
    ''' Any edit to the path disables import, so a new validation is needed for the directory
    ''' actually being imported.
    ''' </summary>
    Private Sub txtCaminho_Change() Handles TxtCaminho.Change
        cmdComando(1).Enabled = False
    End Sub

    ''' <summary>
    ''' Button 0 validates and button 1 imports. Both need a non-blank path and an existing
    ''' LinhaNegProj.TXT in it. After an import, button 1 is disabled again, so importing a second
    ''' time needs a new validation.
    ''' </summary>
    Private Sub cmdComando_Click(ByRef Index As Short)
        On Error GoTo Deu_Erro

        ' The hourglass is reset at Quit on the normal path and in the handler's branches.
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        If Trim(TxtCaminho.Text) = "" Then
            MsgBox6("Selecione Diretório Origem !", MsgBoxStyle.Critical, "Crítica")
        Else
            ' The path is used as a plain prefix, so it must already end with a separator, as
            ' CmdBusca_Click leaves it.
            If Dir6(TxtCaminho.Text & "LinhaNegProj.TXT", FileAttribute.Normal) = "" Then
                MsgBox6("Arquivo não encontrado " & vbLf & vbLf & UCase(TxtCaminho.Text) & "LinhaNegProj.TXT", MsgBoxStyle.Critical, "Importação")
            Else
                Select Case Index
                    Case 0 'valida

                        Call sValidaLinhaNegProj()

                    Case 1 ' Importa

                        Call sImportaLinhaNegProj()
                        cmdComando(1).Enabled = False

                End Select
            End If
        End If

Quit:
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Deu_Erro:
        ' Errors 3704 and 32755 only restore the mouse pointer and end the sub. Any other error
        ' goes to CR_TrataErros, where 5 resumes at the next statement and anything else resumes
        ' at Quit.
        If Err.Number = 3704 Then
            VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            If Err.Number = 32755 Then ' cancelada a janela Abrir Arquivo
                VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Else
                Dim lErr As Short
                lErr = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdImporta_Click - Linha: " & Erl())
                If lErr = 5 Then
                    Resume Next
                End If
                Resume Quit
            End If
        End If

    End Sub
End Class
