' A dialog form that lets the user pick a scope, a module and an owner, reading its starting
' values from the shared P_rld* variables and writing the choices back to them when it unloads
' unless cancelled. Form_Load fills the module and profile lists and copies the shared values into
' local fields. It then sets the controls while lfLoading is raised. Once loading ends, each
' change or click handler sets P_rldAlterou. The toolbar's cancel button sets lfCancela before
' unloading, so nothing is written back.
Option Strict Off
Option Explicit On
Imports VBLibrary
Partial Friend Class f77RelDocUsuarioVinculo
	Inherits VB6Form
	
	Dim lfCancela As Boolean
	Dim liEscopo As Short
	Dim liNroModulo As Short
	Dim liNivel As Short
	Dim lsIdDono As String = ""
	''' <summary>
	''' This is True only while Form_Load runs, so handlers fired by filling controls in code do not
	''' mark the data as altered.
	''' </summary>
	Dim lfLoading As Boolean
	Dim oPerfil As New CRSegMgr80.Perfil

    Private Sub sLoadModulos()
        On Error Resume Next

        ' Level 0 gets every module number from 1 to 32 except 11, 14 and 16. Other users get the
        ' list filled for their name. ItemData holds the module number, so later code must not
        ' assume it equals the list position.
        If HSIS.UsrNivel = 0 Then
            Dim i As Short
            For i = 1 To 32
                If i <> 11 And i <> 14 And i <> 16 Then
                    cbModulo.AddItem((CR77Lib.CR_vModulo(i).Nome))
                    cbModulo.ItemData(cbModulo.NewIndex) = i
                End If
            Next
        Else
            CR77Lib.oModObj.CR_s76CarregaModulos(cbModulo, HSIS.UsrNome)
        End If
    End Sub

    Private Sub sLoadPerfis()
        On Error Resume Next

        With oPerfil
            .Busca(True)
            ' The loop continues while Retorno stays 0, adding each Codigo and advancing to the
            ' next entry.
            Do While .Retorno = 0
                cbPerfil.AddItem(.Codigo)
                .LeProximo()
            Loop
        End With
    End Sub

    Private Sub sSetaModulo()

        On Error Resume Next

        Dim i As Short
        If liNroModulo > 0 Then
            ' This matches on ItemData because the list skips numbers. If no item matches, the
            ' previous selection stays.
            For i = 0 To cbModulo.ListCount - 1
                If cbModulo.ItemData(i) = liNroModulo Then
                    cbModulo.ListIndex = i
                End If
            Next
        Else
            cbModulo.ListIndex = -1
        End If
    End Sub

    Private Sub sSetaPerfil()

        On Error Resume Next

        cbPerfil.ListIndex = -1
        Dim i As Short
        For i = 0 To cbPerfil.ListCount - 1
            ' This compares against the shared P_rldIdDono, not lsIdDono. ListIndex stays -1 when
            ' no profile matches.
            If cbPerfil.List(i) = P_rldIdDono Then
                cbPerfil.ListIndex = i
            End If
        Next
    End Sub

    Private Sub cbModulo_Click() Handles cbModulo.Click
        If Not lfLoading Then P_rldAlterou = True
    End Sub

    Private Sub cbPerfil_Change() Handles cbPerfil.Change
        If Not lfLoading Then P_rldAlterou = True
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                ' This makes Form_Unload skip writing values back.
                lfCancela = True
                P_rldAlterou = False
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbCancela)
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
TerminaTratamento:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TerminaTratamento
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = (MDICadastros.Height - Me.Height) / 2
        Me.Left = (MDICadastros.Width - Me.Width) / 2
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000100")
		
		lfCancela = False
		lfLoading = True
		
		P_rldAlterou = False
		
		sLoadModulos()
		sLoadPerfis()
		
		' Both branches copy the same values.
		If P_relModoChamada = 0 Then
			liEscopo = P_rldEscopo
			liNroModulo = P_rldModulo
			liNivel = P_rldNivel
			lsIdDono = P_rldIdDono
		Else
			liEscopo = P_rldEscopo
			liNroModulo = P_rldModulo
			liNivel = P_rldNivel
			lsIdDono = P_rldIdDono
		End If
		
		' lfLoading is still True here, so handlers fired by these assignments leave P_rldAlterou
		' False.
		optEscopo(liEscopo).Value = True
		If (liNroModulo > 0) Then
			sSetaModulo()
		Else
			cbModulo.ListIndex = -1
		End If
		
		'Passa o controle na parte de escopo público e privado
		'somente para o administrador
		If (HSIS.UsrNivel = 0) Then
			txDono.Enabled = True
			frEscopo.Enabled = True
		Else
			' A non-administrator may change the scope only when they are the owner. The
			' comparison ignores case.
			If UCase(lsIdDono) = UCase(HSIS.UsrNome) Then
				frEscopo.Enabled = True
			Else
				frEscopo.Enabled = False
			End If
		End If
		
		lfLoading = False
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		Dim iCodigoModulo As Short
		
		' When no module is selected, -1 is passed back.
		If (cbModulo.ListIndex = -1) Then
			iCodigoModulo = -1
		Else
			iCodigoModulo = cbModulo.ItemData(cbModulo.ListIndex)
		End If
		
		If Not lfCancela Then
			If P_relModoChamada = 0 Then
				P_rldEscopo = liEscopo
				P_rldModulo = iCodigoModulo
				' Scope 1 takes the owner from the profile combo, and scope 2 takes it from the
				' text box in upper case. For example, typing "abc" stores "ABC". Scope 0 leaves
				' P_rldIdDono unchanged.
				If liEscopo = 1 Then
					P_rldIdDono = cbPerfil.Text
				ElseIf liEscopo = 2 Then 
					P_rldIdDono = UCase(txDono.Text)
				End If
				P_rldNivel = P_rldNivel
				
			Else
				P_rldEscopo = liEscopo
				P_rldModulo = iCodigoModulo
				If liEscopo = 1 Then
					P_rldIdDono = cbPerfil.Text
				ElseIf liEscopo = 2 Then 
					P_rldIdDono = UCase(txDono.Text)
				End If
				P_rldNivel = P_rldNivel
			End If
		End If
		
	End Sub
	
	Private Sub optEscopo_Click(ByRef Index As Short)
		Dim i As Short
		
		' Index is not used. The first checked option from 0 to 2 sets liEscopo.
		For i = 0 To 2
			If optEscopo(i).Value Then
				liEscopo = i
				Exit For
			End If
		Next i
		
		
		txDono.Text = ""
		
		' Scopes 0 and 2 clear the module and profile and disable Frame2. Scope 2 also puts the
		' owner loaded at start back into the text box. Scope 1 reselects the original module and
		' profile.
		If optEscopo(0).Value Or optEscopo(2).Value Then
			cbModulo.ListIndex = -1
			cbPerfil.ListIndex = -1
			Frame2.Enabled = False
			If optEscopo(2).Value Then
				txDono.Text = lsIdDono
			End If
		Else
			sSetaModulo()
			sSetaPerfil()
			Frame2.Enabled = True
        End If

        If Not lfLoading Then P_rldAlterou = True
    End Sub

    Private Sub txDono_Change() Handles txDono.Change
        If Not lfLoading Then P_rldAlterou = True
    End Sub
End Class
