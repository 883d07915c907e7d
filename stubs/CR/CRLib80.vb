' Stand-in for CRLib80, the maker's general library: text, number and date helpers (CRBiblioteca),
' the look-ups of company, person, branch, lotação and code data the registers share (CRModObj),
' the parameter and module-option reader (CRFAD), a progress window (CRProgresso) and a date
' picker (CRCalendario). Every look-up reads the database through the connection it is given,
' with its values passed as parameters.
Imports System.Globalization
Imports System.Linq
Imports System.Windows.Forms

Namespace CRLib80

    ''' <summary>Runs pSql on pCn with the values as ? parameters (whole numbers as integers).</summary>
    Friend Module Consulta
        Friend Function Executa(ByVal pCn As ADODB.Connection, ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = pCn
            lCmd.CommandText = pSql
            For Each lValor In pValores
                If TypeOf lValor Is Short OrElse TypeOf lValor Is Integer OrElse TypeOf lValor Is Byte Then
                    lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, , , CInt(lValor)))
                Else
                    lCmd.Parameters.Append(lCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, , , lValor))
                End If
            Next
            Return lCmd.Execute()
        End Function

        ''' <summary>The first column of the first row as trimmed text, "" when there is no row or it is NULL.</summary>
        Friend Function Texto(ByVal pCn As ADODB.Connection, ByVal pSql As String, ByVal ParamArray pValores() As Object) As String
            Dim lRs = Executa(pCn, pSql, pValores)
            If lRs.EOF OrElse IsDBNull(lRs.Fields(0).Value) Then Return ""
            Return Trim(CStr(lRs.Fields(0).Value))
        End Function

        Friend Function ExisteColuna(ByVal pCn As ADODB.Connection, ByVal pTabela As String, ByVal pColuna As String) As Boolean
            Dim lRs = Executa(pCn, "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = current_schema()" &
                              " AND LOWER(table_name) = LOWER(?) AND (? = '*' OR LOWER(column_name) = LOWER(?))", pTabela, pColuna, pColuna)
            Return CLng(lRs.Fields(0).Value) > 0
        End Function
    End Module

    Public Class CRBiblioteca
        Private Shared ReadOnly ptBR As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")

        ''' <summary>Prepares text for a quoted SQL literal: apostrophes doubled.</summary>
        Public Function CR_fCheckTexto(ByVal pTexto As Object) As String
            Return Replace(CStr(pTexto & ""), "'", "''")
        End Function

        ''' <summary>A number as an SQL numeric literal (point as decimal separator, no grouping); "0" when empty.</summary>
        Public Function CR_DesformatVlr(ByVal pValor As Object) As String
            If pValor Is Nothing OrElse IsDBNull(pValor) Then Return "0"
            If TypeOf pValor Is String Then
                Dim lTexto = Trim(CStr(pValor))
                If lTexto = "" Then Return "0"
                ' A comma marks the Brazilian form (1.234,56); otherwise the point is the decimal separator.
                If lTexto.Contains(",") Then Return Double.Parse(lTexto, NumberStyles.Number, ptBR).ToString(CultureInfo.InvariantCulture)
                Return Double.Parse(lTexto, NumberStyles.Number Or NumberStyles.AllowExponent, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
            End If
            Return DirectCast(pValor, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A value read from the database shown as a number with two to twelve decimals ("0,00" for NULL).</summary>
        Public Function CR_fFormataValor(ByVal pValor As Object) As String
            If pValor Is Nothing OrElse IsDBNull(pValor) Then pValor = 0
            Return CDbl(pValor).ToString("#,##0.00##########", CultureInfo.CurrentCulture)
        End Function

        ''' <summary>A date as an SQL literal PostgreSQL reads under any DateStyle ('yyyy-mm-dd'), NULL when empty or no date.</summary>
        Public Function CR_FormatData(ByVal pData As Object, ByVal pTipoBanco As Short) As String
            Dim lData As Date
            If Not LeData(pData, lData) Then Return "NULL"
            If lData.TimeOfDay = TimeSpan.Zero Then Return "'" & lData.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
            Return "'" & lData.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>As CR_FormatData, for the values of an INSERT/UPDATE; an empty date gives pPadrao, or NULL.</summary>
        Public Function CR_FormatDataEdit(ByVal pData As Object, ByVal pTipoBanco As Short, ByVal pPadrao As String) As String
            Dim lData As Date
            If Not LeData(pData, lData) AndAlso Trim(pPadrao & "") <> "" Then Return pPadrao
            Return CR_FormatData(pData, pTipoBanco)
        End Function

        ' Dates in text are read day first (dd/mm/yyyy, as typed in the screens), then in the
        ' current culture, then as ISO.
        Private Shared Function LeData(ByVal pData As Object, ByRef pResult As Date) As Boolean
            If pData Is Nothing OrElse IsDBNull(pData) Then Return False
            If TypeOf pData Is Date Then pResult = CDate(pData) : Return True
            Dim lTexto = Trim(CStr(pData))
            If lTexto = "" Then Return False
            Return Date.TryParse(lTexto, ptBR, DateTimeStyles.None, pResult) OrElse
                   Date.TryParse(lTexto, CultureInfo.CurrentCulture, DateTimeStyles.None, pResult) OrElse
                   Date.TryParse(lTexto, CultureInfo.InvariantCulture, DateTimeStyles.None, pResult)
        End Function

        ''' <summary>pValor right-aligned in pTamanho characters, filled on the left with pCaracter.</summary>
        Public Function CR_fAjustaDireita(ByVal pValor As Object, ByVal pTamanho As Short, ByVal pCaracter As String) As String
            Dim lTexto = Trim(CStr(pValor & ""))
            If lTexto.Length >= pTamanho Then Return lTexto
            Return New String(CChar(Strings.Left(pCaracter & " ", 1)), pTamanho - lTexto.Length) & lTexto
        End Function

        ''' <summary>True when the CPF (11 digits, punctuation ignored) has the right check digits.</summary>
        Public Function CR_fCalcDgCPF(ByVal pCPF As Object) As Boolean
            Dim lDig = New String(CStr(pCPF & "").Where(Function(c) Char.IsDigit(c)).ToArray())
            If lDig.Length <> 11 Then Return False
            For lPos = 9 To 10
                Dim lSoma = 0
                For i = 0 To lPos - 1
                    lSoma += (AscW(lDig(i)) - 48) * (lPos + 1 - i)
                Next
                Dim lDv = (lSoma * 10) Mod 11
                If lDv = 10 Then lDv = 0
                If lDv <> AscW(lDig(lPos)) - 48 Then Return False
            Next
            Return True
        End Function

        ''' <summary>The name of weekday pDia (1 = Sunday ... 7 = Saturday).</summary>
        Public Function CR_fDiaDaSemana(ByVal pDia As Integer) As String
            Select Case pDia
                Case 1 : Return "Domingo"
                Case 2 : Return "Segunda-feira"
                Case 3 : Return "Terça-feira"
                Case 4 : Return "Quarta-feira"
                Case 5 : Return "Quinta-feira"
                Case 6 : Return "Sexta-feira"
                Case 7 : Return "Sábado"
            End Select
            Return ""
        End Function

        ''' <summary>True when the text can be a registration number: not empty, letters and digits only.</summary>
        Public Function CR_fValidaMatricula(ByVal pMatricula As String) As Boolean
            Dim lTexto = Trim(pMatricula & "")
            Return lTexto <> "" AndAlso lTexto.All(Function(c) Char.IsLetterOrDigit(c))
        End Function

        ''' <summary>The activation-key check: this stand-in holds no keys, so every key is refused.</summary>
        Public Function CR_f77ValidaChaveAtivacao(ByVal pTexto As String, ByVal pModulo As Integer, ByVal pChave As Integer) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' What a text box holds: for a masked box the characters typed, without prompts, and
        ''' without the mask's literals unless its ClipMode includes them; "" when nothing is typed.
        ''' </summary>
        Public Shared Function GetTextBoxValue(ByVal pControle As Object) As String
            Dim lMasc = TryCast(pControle, MaskedTextBox)
            If lMasc Is Nothing Then
                If TypeOf pControle Is Control Then Return DirectCast(pControle, Control).Text
                Return CStr(pControle & "")
            End If
            Dim lProv = lMasc.MaskedTextProvider
            If lProv Is Nothing OrElse lMasc.Mask = "" Then Return Trim(lMasc.Text)
            If lProv.AssignedEditPositionCount = 0 Then Return ""
            Dim lComLiterais As Boolean
            Dim lClip = pControle.GetType().GetProperty("ClipMode")
            If lClip IsNot Nothing Then
                lComLiterais = lClip.GetValue(pControle, Nothing).ToString().IndexOf("Include", StringComparison.OrdinalIgnoreCase) >= 0
            Else
                lComLiterais = lMasc.TextMaskFormat = MaskFormat.IncludeLiterals OrElse lMasc.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            End If
            Return Trim(lProv.ToString(False, lComLiterais))
        End Function

        ''' <summary>The value of a field, Nothing for NULL.</summary>
        Public Shared Function GetDBValue(ByVal pCampo As ADODB.Field) As Object
            Dim lValor = pCampo.Value
            If IsDBNull(lValor) Then Return Nothing
            Return lValor
        End Function
    End Class

    Public Class CRModObj
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_BDClasse As Short
        Public Property CR_NroWSAtual As String = ""
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_TipoRestricao As Short

        ' ---- Database catalogue ----

        ''' <summary>True when the table exists and, unless pColuna is "*", has that column.</summary>
        Public Function CR_f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            Return ExisteColuna(CR_BDConexao, pTabela, pColuna)
        End Function

        Public Function CR_fGetExisteTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            Return ExisteColuna(CR_BDConexao, pTabela, pColuna)
        End Function

        ' ---- Code tables and registers ----

        ''' <summary>The name (cadDenominacao) of code pCodigo in the code table named pAssunto; "" when not found.</summary>
        Public Function CR_fGetDescrCarac(ByVal pAssunto As String, ByVal pCodigo As Object) As String
            Dim lCodigo = Trim(CStr(pCodigo & ""))
            If lCodigo = "" OrElse Not System.Text.RegularExpressions.Regex.IsMatch(pAssunto & "", "^[A-Za-z_][A-Za-z0-9_]*$") Then Return ""
            Return Texto(CR_BDConexao, "SELECT cadDenominacao FROM " & pAssunto & " WHERE cadCodDetAssunto = ?", lCodigo)
        End Function

        ''' <summary>
        ''' Runs pSql (a SELECT the caller built over a table that may use the code); when it finds a
        ''' row, tells the user the code is in use in pOnde and returns True.
        ''' </summary>
        Public Function CR_fNaoPodeExcluir(ByVal pSql As String, ByVal pOnde As String) As Boolean
            If CR_BDConexao.Execute(pSql).EOF Then Return False
            VBLibrary.VB6Methods.MsgBox6("Exclusão não permitida! O código está sendo utilizado em: " & pOnde, MsgBoxStyle.Exclamation, "Exclusão")
            Return True
        End Function

        Public Function CR_fBuscaEmpNome(ByVal pCodEmpresa As String) As String
            Return Texto(CR_BDConexao, "SELECT empRazaoSocial FROM EMPRESA WHERE empCodEmpresa = ?", Trim(pCodEmpresa & ""))
        End Function

        Public Function CR_f77GetNomeFilial(ByVal pCodEmpresa As String, ByVal pNroFilial As Integer) As String
            Return Texto(CR_BDConexao, "SELECT filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", Trim(pCodEmpresa & ""), pNroFilial)
        End Function

        Public Function CR_fGetNomeLotacao(ByVal pCodEmpresa As String, ByVal pCodLotacao As String) As String
            Return Texto(CR_BDConexao, "SELECT lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", Trim(pCodEmpresa & ""), Trim(pCodLotacao & ""))
        End Function

        Public Function CR_fGetNomeCCusto(ByVal pCodEmpresa As String, ByVal pCodCCusto As String) As String
            Return Texto(CR_BDConexao, "SELECT ccuDenominacao FROM CENTRO_CUSTO WHERE ccuCodEmpresa = ? AND ccuCodCentroCusto = ?", Trim(pCodEmpresa & ""), Trim(pCodCCusto & ""))
        End Function

        Public Function CR_f77GetNomeLinhaNeg(ByVal pCodEmpresa As String, ByVal pCodLinha As String) As String
            Return Texto(CR_BDConexao, "SELECT Descricao FROM LINHA_NEGOCIO WHERE CodEmpresa = ? AND CodLinha = ?", Trim(pCodEmpresa & ""), Trim(pCodLinha & ""))
        End Function

        Public Function CR_f77GetNomeProjetoLinhaNeg(ByVal pCodEmpresa As String, ByVal pCodProjeto As String) As String
            Return Texto(CR_BDConexao, "SELECT Denominacao FROM PROJETO_LINHA_NEGOCIO WHERE CodEmpresa = ? AND CodProjeto = ?", Trim(pCodEmpresa & ""), Trim(pCodProjeto & ""))
        End Function

        ' ---- Persons (MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_PESS) ----

        Public Function CR_fGetEmpresaPessoa(ByVal pCodPessoa As Integer) As String
            Return Texto(CR_BDConexao, "SELECT mteCodEmpresa FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        ''' <summary>The branch of the person, 0 when unknown.</summary>
        Public Function CR_fGetFilialPessoa(ByVal pCodPessoa As Integer) As Short
            Return CShort(Val(Texto(CR_BDConexao, "SELECT mteNroFilial FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)))
        End Function

        Public Function CR_fGetMatrExterna(ByVal pCodPessoa As Integer) As String
            Return Texto(CR_BDConexao, "SELECT mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_fGetNomePessoa(ByVal pCodPessoa As Integer) As String
            Return Texto(CR_BDConexao, "SELECT mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_fGetCodLotPessoa(ByVal pCodPessoa As Integer) As String
            Return Texto(CR_BDConexao, "SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", pCodPessoa)
        End Function

        ''' <summary>The employee's register number (pfuNroRegistro).</summary>
        Public Function CR_fGetNroRegistro(ByVal pCodPessoa As Integer) As String
            Return Texto(CR_BDConexao, "SELECT pfuNroRegistro FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", pCodPessoa)
        End Function

        ''' <summary>The person's type as "code-name" (the form the type lists use).</summary>
        Public Function CR_fGetTipoPessoa(ByVal pCodPessoa As Integer) As String
            Dim lRs = Executa(CR_BDConexao, "SELECT p.pesTipoPessoa, t.tppDenominacao FROM PESSOA_PESS p" &
                              " LEFT JOIN TIPO_PESSOA t ON t.tppCodTipoPessoa = p.pesTipoPessoa WHERE p.pesCodPessoa = ?", pCodPessoa)
            If lRs.EOF Then Return ""
            Return Trim(lRs.Fields(0).Value & "") & "-" & Trim(lRs.Fields(1).Value & "")
        End Function

        ''' <summary>The person's lotação (code and name in company pCodEmpresa); False when the person has none.</summary>
        Public Function CR_fGetLotacaoPessoa(ByVal pCodPessoa As Integer, ByVal pCodEmpresa As String, ByRef pCodLotacao As String, ByRef pDenominacao As String) As Boolean
            pCodLotacao = CR_fGetCodLotPessoa(pCodPessoa)
            pDenominacao = ""
            If pCodLotacao = "" Then Return False
            pDenominacao = CR_fGetNomeLotacao(pCodEmpresa, pCodLotacao)
            Return True
        End Function

        ' Filters of the registration look-ups: company, branch (0 = any) and grouping ("" = any).
        Private Shared Function FiltroMatricula(ByVal pNroFilial As Integer, ByVal pCodAgrupMatr As String, ByVal pValores As List(Of Object)) As String
            Dim lSql = ""
            If pNroFilial > 0 Then lSql &= " AND mteNroFilial = ?" : pValores.Add(pNroFilial)
            If Trim(pCodAgrupMatr & "") <> "" Then lSql &= " AND mteCodAgrupMatr = ?" : pValores.Add(Trim(pCodAgrupMatr))
            Return lSql
        End Function

        ''' <summary>
        ''' With pModo 3 (person from registration): the person code of registration pValor, -1 when
        ''' not found. Any other pModo: the registration of person code pValor, "" when not found.
        ''' </summary>
        Public Function CR_fGetMatrOuPessoa(ByVal pCodEmpresa As String, ByVal pNroFilial As Integer, ByVal pCodAgrupMatr As String,
                                            ByVal pTipoCadastro As Integer, ByVal pValor As String, ByVal pModo As Integer, ByVal pSituacao As Integer) As Object
            Dim lValores As New List(Of Object) From {Trim(pCodEmpresa & "")}
            If pModo = 3 Then
                lValores.Add(Trim(pValor & ""))
                Dim lSql = "SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND TRIM(mteNroMatrExterno) = ?" &
                           FiltroMatricula(pNroFilial, pCodAgrupMatr, lValores)
                Dim lCod = Texto(CR_BDConexao, lSql, lValores.ToArray())
                If lCod = "" Then Return -1
                Return CInt(lCod)
            End If
            lValores.Add(CInt(Val(pValor)))
            Return Texto(CR_BDConexao, "SELECT mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND mteCodPessoa = ?" &
                         FiltroMatricula(pNroFilial, pCodAgrupMatr, lValores), lValores.ToArray())
        End Function

        ''' <summary>The first registration (in order) among the active, non-candidate persons of the company, branch and grouping.</summary>
        Public Function CR_fGetMatrInicial(ByVal pCodEmpresa As String, ByVal pNroFilial As Integer, ByVal pNroFilialSel As Integer,
                                           ByVal pCodAgrupMatr As String, ByVal pTipoCadastro As Integer, ByVal pCandidato As Boolean) As String
            Dim lValores As New List(Of Object) From {Trim(pCodEmpresa & "")}
            Dim lSql = "SELECT MIN(mteNroMatrExterno) FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ?" &
                       FiltroMatricula(pNroFilial, pCodAgrupMatr, lValores) & " AND mteUltSituacao <> '3' AND mteCandidato = 0"
            Return Texto(CR_BDConexao, lSql, lValores.ToArray())
        End Function

        ''' <summary>The registration grouping when the person types use exactly one; "" otherwise.</summary>
        Public Function CR_fUnicoAgrupMatr() As String
            Dim lRs = Executa(CR_BDConexao, "SELECT DISTINCT TRIM(tppCodAgrupMatr) FROM TIPO_PESSOA WHERE TRIM(COALESCE(tppCodAgrupMatr, '')) <> ''")
            If lRs.RecordCount <> 1 Then Return ""
            Return CStr(lRs.Fields(0).Value)
        End Function

        ' ---- Lists ----

        ''' <summary>
        ''' Fills a combo with the enabled branches of CR_CodEmpresa. pModo: 0/4 the number (4 digits)
        ''' only; 1 the same after "TODAS"; 2 "0001 - name"; 3 the same after "TODAS". ItemData holds
        ''' the branch number (0 for TODAS).
        ''' </summary>
        Public Sub CR_sCarregaFiliais(ByVal pCombo As Object, ByVal pModo As Short)
            pCombo.Clear()
            Dim lRs = Executa(CR_BDConexao, "SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ?" &
                              " AND (filHabilitado = 0 OR filHabilitado IS NULL) ORDER BY filNroFilial", Trim(CR_CodEmpresa & ""))
            If lRs.EOF Then Exit Sub
            If pModo = 1 OrElse pModo = 3 Then
                pCombo.AddItem("TODAS")
                pCombo.ItemData(pCombo.NewIndex) = 0
            End If
            Do While Not lRs.EOF
                Dim lNro = AjustaNro(lRs.Fields("filNroFilial").Value)
                If pModo = 2 OrElse pModo = 3 Then
                    pCombo.AddItem(lNro & " - " & Trim(lRs.Fields("filNomeFilial").Value & ""))
                Else
                    pCombo.AddItem(lNro)
                End If
                pCombo.ItemData(pCombo.NewIndex) = CInt(lRs.Fields("filNroFilial").Value)
                lRs.MoveNext()
            Loop
            pCombo.ListIndex = 0
        End Sub

        Private Shared Function AjustaNro(ByVal pNro As Object) As String
            Return CInt(pNro).ToString("0000", CultureInfo.InvariantCulture)
        End Function

        ' The person types as "code-name"; modes 1, 3, 5 and 6 put "TODOS" first.
        Private Function ItensTpPess(ByVal pModo As Short) As List(Of String)
            Dim lItens As New List(Of String)
            Dim lRs = Executa(CR_BDConexao, "SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa")
            If lRs.EOF Then Return lItens
            If pModo = 1 OrElse pModo = 3 OrElse pModo = 5 OrElse pModo = 6 Then lItens.Add("TODOS")
            Do While Not lRs.EOF
                lItens.Add(Trim(lRs.Fields(0).Value & "") & "-" & Trim(lRs.Fields(1).Value & ""))
                lRs.MoveNext()
            Loop
            Return lItens
        End Function

        ''' <summary>Fills a combo with the person types ("code-name") and selects the first.</summary>
        Public Sub CR_sCarregaTpPess(ByVal pCombo As Object, ByVal pModo As Short)
            pCombo.Clear()
            Dim lItens = ItensTpPess(pModo)
            For Each lItem In lItens
                pCombo.AddItem(lItem)
            Next
            If lItens.Count > 0 Then pCombo.ListIndex = 0
        End Sub

        ''' <summary>Fills a list box with the person types ("code-name").</summary>
        Public Sub CR_sCarregaTpPessLstBox(ByVal pLista As Object, ByVal pModo As Short)
            pLista.Clear()
            For Each lItem In ItensTpPess(pModo)
                pLista.AddItem(lItem)
            Next
        End Sub

        ''' <summary>Fills a combo with the modules the user holds resources in (name; ItemData = module number).</summary>
        Public Sub CR_s76CarregaModulos(ByVal pCombo As Object, ByVal pUsuario As String)
            pCombo.Clear()
            Dim lRs = Executa(CR_BDConexao, "SELECT DISTINCT m.NroModulo, m.Nome FROM SIS_MODULO m JOIN SEG_RECURSO r ON r.NroModulo = m.NroModulo" &
                              " WHERE r.CodUsuario = ? ORDER BY m.NroModulo", Trim(pUsuario & ""))
            Do While Not lRs.EOF
                pCombo.AddItem(Trim(lRs.Fields(1).Value & ""))
                pCombo.ItemData(pCombo.NewIndex) = CInt(lRs.Fields(0).Value)
                lRs.MoveNext()
            Loop
        End Sub

        ' ---- Edit masks (MASCARA_EDICAO) ----

        ''' <summary>
        ''' The edit mask (MaskEdBox syntax) and display format of field pNroCampo for scope
        ''' pCampoDesemp ("global" or a bank/agency code): 0 when found, 1 when there is none
        ''' (pMascara and pFormato then stay as they were).
        ''' </summary>
        Public Function CR_fGetMascEdicao(ByVal pNroCampo As Short, ByVal pCampoDesemp As String, ByRef pMascara As String, ByRef pFormato As String) As Short
            Return LeMascara(Executa(CR_BDConexao, "SELECT masEdicaoMask, masEdicaoFormat FROM MASCARA_EDICAO WHERE masNroCampo = ? AND masCampoDesemp = ?",
                                     CInt(pNroCampo), Trim(pCampoDesemp & "")), pMascara, pFormato)
        End Function

        ''' <summary>As CR_fGetMascEdicao, for the mask kept for a bank/agency whose central-bank number is pCodBanco (a bank before its agencies).</summary>
        Public Function CR_fGetMascEdicaoCodBcoBacen(ByVal pNroCampo As Short, ByVal pCodBanco As String, ByRef pMascara As String, ByRef pFormato As String) As Short
            Return LeMascara(Executa(CR_BDConexao, "SELECT m.masEdicaoMask, m.masEdicaoFormat FROM MASCARA_EDICAO m" &
                                     " JOIN BANCO_AGENCIA b ON b.bcoCodBancoAgencia = m.masCampoDesemp" &
                                     " WHERE m.masNroCampo = ? AND TRIM(b.bcoCodBanco) = ? ORDER BY b.bcoTipoBancoAgencia, b.bcoCodBancoAgencia",
                                     CInt(pNroCampo), Trim(pCodBanco & "")), pMascara, pFormato)
        End Function

        Private Shared Function LeMascara(ByVal pRs As ADODB.Recordset, ByRef pMascara As String, ByRef pFormato As String) As Short
            If pRs.EOF Then Return 1
            pMascara = Trim(pRs.Fields(0).Value & "")
            pFormato = Trim(pRs.Fields(1).Value & "")
            Return 0
        End Function

        ' ---- Lotação code structure (ESTRUTURA_LOTACAO: one row per level) ----

        Private Function Niveis() As List(Of Short())
            Dim lNiveis As New List(Of Short())
            Dim lRs = Executa(CR_BDConexao, "SELECT eslPosInic, eslQtdePos FROM ESTRUTURA_LOTACAO ORDER BY eslNroSeql")
            Do While Not lRs.EOF
                lNiveis.Add(New Short() {CShort(lRs.Fields(0).Value), CShort(lRs.Fields(1).Value)})
                lRs.MoveNext()
            Loop
            Return lNiveis
        End Function

        ''' <summary>The number of levels of the lotação code.</summary>
        Public Function CR_f76LotacaoNroQuebras() As Short
            Return CShort(Niveis().Count)
        End Function

        ''' <summary>The length of the code up to the end of level pNivel (1-based), 0 for no such level.</summary>
        Public Function CR_f76LotacaoNroPosicoes(ByVal pNivel As Short) As Short
            Dim lNiveis = Niveis()
            If pNivel < 1 OrElse pNivel > lNiveis.Count Then Return 0
            Return CShort(lNiveis(pNivel - 1)(0) + lNiveis(pNivel - 1)(1) - 1)
        End Function

        ''' <summary>The full length of the lotação code.</summary>
        Public Function CR_f76LotacaoTotalPosicoes() As Short
            Dim lTotal As Short = 0
            For Each lNivel In Niveis()
                lTotal = Math.Max(lTotal, CShort(lNivel(0) + lNivel(1) - 1))
            Next
            Return lTotal
        End Function

        ' The code laid out by levels: each position pPosicao, the levels joined by an escaped point.
        Private Function Molde(ByVal pPosicao As String) As String
            Dim lMolde = ""
            For Each lNivel In Niveis()
                If lMolde <> "" Then lMolde &= "\."
                lMolde &= New String(CChar(pPosicao), lNivel(1))
            Next
            Return lMolde
        End Function

        ''' <summary>The edit mask of the lotação code (MaskEdBox syntax), e.g. "&amp;&amp;\.&amp;&amp;&amp;" for levels of 2 and 3 positions.</summary>
        Public Function CR_f76LotacaoMascara() As String
            Return Molde("&")
        End Function

        ''' <summary>The display format of the lotação code, e.g. "@@\.@@@" for levels of 2 and 3 positions.</summary>
        Public Function CR_f76LotacaoFormato() As String
            Return Molde("@")
        End Function

        ''' <summary>Creates the one-level structure of an unstructured lotação code when none is defined.</summary>
        Public Sub CR_f76LotacaoIncluiEstrutBasica()
            If CR_f76LotacaoNroQuebras() > 0 Then Exit Sub
            Executa(CR_BDConexao, "INSERT INTO ESTRUTURA_LOTACAO (eslNroSeql, eslPosInic, eslQtdePos, eslDenominacao) VALUES (1, 1, 1, ?)", "Lotação")
        End Sub

        ' ---- Services, eSocial events, access hours ----

        ''' <summary>True when service pNroServico of system pCodSistema has a recorded run.</summary>
        Public Function CR_f77ExecutouServico(ByVal pCodSistema As String, ByVal pNroServico As Integer) As Boolean
            Dim lRs = Executa(CR_BDConexao, "SELECT COUNT(*) FROM SIS_CONTROLE_SERVICO WHERE CodSistema = ? AND NroServico = ? AND DataExecucao IS NOT NULL",
                              Trim(pCodSistema & ""), pNroServico)
            Return CLng(lRs.Fields(0).Value) > 0
        End Function

        ''' <summary>Records that the data of eSocial event pEvento (e.g. "S-1000") changed for CR_CodEmpresa, where the database keeps that control.</summary>
        Public Sub CR_f77CtrGerEventoAlt(ByVal pEvento As String)
            If Not ExisteColuna(CR_BDConexao, "CTR_GER_EVENTO_ALT", "*") Then Exit Sub
            Executa(CR_BDConexao, "DELETE FROM CTR_GER_EVENTO_ALT WHERE CodEmpresa = ? AND Evento = ?", Trim(CR_CodEmpresa & ""), pEvento)
            Executa(CR_BDConexao, "INSERT INTO CTR_GER_EVENTO_ALT (CodEmpresa, Evento, DataAlteracao) VALUES (?, ?, LOCALTIMESTAMP)", Trim(CR_CodEmpresa & ""), pEvento)
        End Sub

        ''' <summary>True when the present time falls in a restricted period of the user (SEG_RESTRICAO_HORARIO).</summary>
        Public Function CR_f77VerificaRestrHorario(ByVal pUsuario As String, ByVal pProcGeracaoAtivo As Object) As Boolean
            Dim lAgora = Date.Now
            Dim lRs = Executa(CR_BDConexao, "SELECT COUNT(*) FROM SEG_RESTRICAO_HORARIO WHERE CodUsuario = ? AND DiaSemana = ? AND HoraInicial <= ? AND HoraFinal >= ?",
                              Trim(pUsuario & ""), CInt(Weekday(lAgora)), lAgora.ToString("HH:mm"), lAgora.ToString("HH:mm"))
            Return CLng(lRs.Fields(0).Value) > 0
        End Function
    End Class

    Public Class CRFAD
        Public Property CR_BDConexao As ADODB.Connection

        ''' <summary>Reads option pNroOpcao of module pNroModulo into pValor ("" when unset); 0 on success.</summary>
        Public Function CR_fGetOpcaoModulo(ByVal pNroModulo As Short, ByVal pNroOpcao As Short, ByRef pValor As String) As Short
            pValor = CROpcMgr80.OpcaoModulo.Valor(CR_BDConexao, pNroModulo, pNroOpcao)
            Return 0
        End Function

        ''' <summary>
        ''' Reads parameter pNroParam into pValor: pTipo 0 global (PARAMETRO_GLOBAL), 1 of company
        ''' pCodEmpresa (PARAMETRO_EMPRESA), 2 of branch pNroFilial (PARAMETRO_FILIAL). 0 when found;
        ''' 1, with pValor "", when not.
        ''' </summary>
        Public Function CR_fGetParamGEF(ByVal pTipo As Short, ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pNroParam As Short, ByRef pValor As String) As Short
            Dim lRs As ADODB.Recordset
            Select Case pTipo
                Case 0
                    lRs = Executa(CR_BDConexao, "SELECT parGloConteudoParam FROM PARAMETRO_GLOBAL WHERE parGloNroSequencial = ?", CInt(pNroParam))
                Case 1
                    lRs = Executa(CR_BDConexao, "SELECT parEmpConteudoParam FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = ? AND parEmpNroSequencial = ?",
                                  Trim(pCodEmpresa & ""), CInt(pNroParam))
                Case Else
                    lRs = Executa(CR_BDConexao, "SELECT parFilConteudoParam FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = ? AND parFilNroFilial = ? AND parFilNroSequencial = ?",
                                  Trim(pCodEmpresa & ""), CInt(pNroFilial), CInt(pNroParam))
            End Select
            pValor = ""
            If lRs.EOF Then Return 1
            pValor = Trim(lRs.Fields(0).Value & "")
            Return 0
        End Function

        ''' <summary>The registration grouping of person type pTipoPessoa (TIPO_PESSOA.tppCodAgrupMatr); False, with "", when it has none.</summary>
        Public Function CR_fGetAgrupMatricula(ByVal pTipoPessoa As String, ByRef pCodAgrupMatr As String) As Boolean
            pCodAgrupMatr = Texto(CR_BDConexao, "SELECT tppCodAgrupMatr FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", Trim(pTipoPessoa & ""))
            Return pCodAgrupMatr <> ""
        End Function
    End Class

    ''' <summary>
    ''' A small window showing the progress of a long task: the task's title, a step text and a bar
    ''' from 0 to 100. Closing the window cancels: CR_SetProgresso then returns True.
    ''' </summary>
    Public Class CRProgresso
        Private mJanela As Form
        Private mTitulo As Label
        Private mTexto As Label
        Private mBarra As ProgressBar
        Private mCancelado As Boolean
        Private mTituloProcesso As String = ""

        Public Property CR_iTituloProcesso As String
            Get
                Return mTituloProcesso
            End Get
            Set(value As String)
                mTituloProcesso = value & ""
                If mJanela IsNot Nothing Then mTitulo.Text = mTituloProcesso
            End Set
        End Property

        ''' <summary>Shows pValor (0-100) and, unless empty, pTexto; True when the user cancelled.</summary>
        Public Function CR_SetProgresso(ByVal pTexto As String, ByVal pValor As Double) As Boolean
            If mCancelado Then Return True
            If mJanela Is Nothing Then Cria()
            If pTexto & "" <> "" Then mTexto.Text = pTexto
            mTitulo.Text = mTituloProcesso
            mBarra.Value = CInt(Math.Max(0, Math.Min(100, pValor)))
            If Not mJanela.Visible Then mJanela.Show()
            Application.DoEvents()
            Return mCancelado
        End Function

        ''' <summary>Closes the window; the next task starts afresh.</summary>
        Public Sub CR_Termina()
            If mJanela IsNot Nothing Then
                RemoveHandler mJanela.FormClosing, AddressOf Fechando
                mJanela.Close()
                mJanela.Dispose()
                mJanela = Nothing
            End If
            mCancelado = False
            mTituloProcesso = ""
        End Sub

        Private Sub Cria()
            mJanela = New Form With {.Text = "Processando", .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ClientSize = New Drawing.Size(360, 90),
                                     .StartPosition = FormStartPosition.CenterScreen, .TopMost = True, .ShowInTaskbar = False}
            mTitulo = New Label With {.Location = New Drawing.Point(10, 8), .Size = New Drawing.Size(340, 18)}
            mTexto = New Label With {.Location = New Drawing.Point(10, 28), .Size = New Drawing.Size(340, 18)}
            mBarra = New ProgressBar With {.Location = New Drawing.Point(10, 54), .Size = New Drawing.Size(340, 22), .Minimum = 0, .Maximum = 100}
            mJanela.Controls.AddRange(New Control() {mTitulo, mTexto, mBarra})
            AddHandler mJanela.FormClosing, AddressOf Fechando
        End Sub

        Private Sub Fechando(sender As Object, e As FormClosingEventArgs)
            mCancelado = True
            mJanela = Nothing
        End Sub
    End Class

    ''' <summary>A modal calendar to pick a date: a month of day buttons, the previous/next month, OK and Cancelar.</summary>
    Public Class CRCalendario
        ''' <summary>The date picked (starting at pData, or today when it is no date); Nothing when cancelled.</summary>
        Public Function CR_GetData(ByVal pData As String) As Object
            Dim lInicial As Date
            If Not Date.TryParse(pData & "", CultureInfo.GetCultureInfo("pt-BR"), DateTimeStyles.None, lInicial) Then lInicial = Date.Today
            Using lJanela As New JanelaCalendario(lInicial.Date)
                If lJanela.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return lJanela.Selecionada
            End Using
        End Function

        ' Drawn with plain buttons: the month calendar of Mono's WinForms leaves the days blank.
        Private Class JanelaCalendario
            Inherits Form
            Friend Selecionada As Date
            Private ReadOnly mMes As New Label With {.TextAlign = Drawing.ContentAlignment.MiddleCenter, .Location = New Drawing.Point(36, 8), .Size = New Drawing.Size(140, 22)}
            Private ReadOnly mDias(41) As Button

            Friend Sub New(ByVal pData As Date)
                Text = "Calendário"
                FormBorderStyle = FormBorderStyle.FixedDialog
                MaximizeBox = False : MinimizeBox = False : ShowInTaskbar = False
                StartPosition = FormStartPosition.CenterScreen
                ClientSize = New Drawing.Size(212, 228)
                Dim lAnt As New Button With {.Text = "<", .Location = New Drawing.Point(8, 8), .Size = New Drawing.Size(26, 22)}
                Dim lProx As New Button With {.Text = ">", .Location = New Drawing.Point(178, 8), .Size = New Drawing.Size(26, 22)}
                AddHandler lAnt.Click, Sub() Mostra(Selecionada.AddMonths(-1))
                AddHandler lProx.Click, Sub() Mostra(Selecionada.AddMonths(1))
                Controls.AddRange(New Control() {lAnt, mMes, lProx})
                Dim lSemana = "DSTQQSS"
                For c = 0 To 6
                    Controls.Add(New Label With {.Text = lSemana(c), .TextAlign = Drawing.ContentAlignment.MiddleCenter, .Location = New Drawing.Point(8 + c * 28, 34), .Size = New Drawing.Size(28, 16)})
                Next
                For i = 0 To 41
                    mDias(i) = New Button With {.Location = New Drawing.Point(8 + (i Mod 7) * 28, 52 + (i \ 7) * 24), .Size = New Drawing.Size(28, 24), .FlatStyle = FlatStyle.Flat}
                    AddHandler mDias(i).Click, Sub(b, e) Mostra(CDate(DirectCast(b, Button).Tag))
                    Controls.Add(mDias(i))
                Next
                Dim lOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(48, 198), .Size = New Drawing.Size(75, 24)}
                Dim lCancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Drawing.Point(129, 198), .Size = New Drawing.Size(75, 24)}
                Controls.AddRange(New Control() {lOk, lCancela})
                AcceptButton = lOk
                CancelButton = lCancela
                Mostra(pData)
            End Sub

            ' Selects pData and shows its month, weeks starting on Sunday.
            Private Sub Mostra(ByVal pData As Date)
                Selecionada = pData
                Dim lPrimeiro = New Date(pData.Year, pData.Month, 1)
                mMes.Text = CultureInfo.GetCultureInfo("pt-BR").DateTimeFormat.GetMonthName(pData.Month) & " " & pData.Year
                Dim lDia = lPrimeiro.AddDays(-CInt(lPrimeiro.DayOfWeek))
                For i = 0 To 41
                    Dim lSel = lDia = pData
                    mDias(i).Text = lDia.Day.ToString()
                    mDias(i).Tag = lDia
                    mDias(i).BackColor = If(lSel, Drawing.SystemColors.Highlight, Drawing.SystemColors.Window)
                    mDias(i).ForeColor = If(lSel, Drawing.SystemColors.HighlightText, If(lDia.Month = pData.Month, Drawing.SystemColors.ControlText, Drawing.SystemColors.GrayText))
                    lDia = lDia.AddDays(1)
                Next
            End Sub
        End Class
    End Class

End Namespace
