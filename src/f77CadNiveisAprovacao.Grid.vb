' Lists approval routines in a grid and loads one routine's approval levels into per-level option
' buttons, text boxes and person pickers. Both smostragrid and sBuscaDados drive the shared
' oWebAprov object the same way: set TotalSet, call MontaSet, then read fields while Retorno is 0.
' smostragrid walks every record with LeProximo, while sBuscaDados reads only the record for the
' routine chosen in cbRotina. Clicking a grid row selects the matching cbRotina item and sets the
' toolbar state. Closing asks for confirmation while the toolbar's Cancel button is active, and
' unloading clears the form's default instance.
Option Strict Off
Option Explicit On

Imports system.math

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VBRUN
Imports CR77Lib.modGeral
Imports CRErro80.CRGerenciadorDeErros
Imports CRToolBar80.crEnumTBBotoes
Imports system.convert
Imports CR77Lib.oGlobal

Imports VBLibrary.VB6Methods

Partial Class f77CadNiveisAprovacao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Rebuilds the grid from every record oWebAprov returns, one row per routine, starting below
    ''' the header row.
    ''' </summary>
    Private Sub smostragrid()
        On Error GoTo L1

        ' The hourglass is reset at L0, which both the normal end and the error handler reach.
        Me.MousePointer = vbHourglass

        With Me.grGrid
            ' Cutting Rows to 1 drops the previous contents but keeps header row 0. The grid is
            ' then resized to fill its height at 235 units per row, so a height of 2350 gives 10
            ' rows.
            .Rows = 1
            .Rows = .Height / 235
        End With

        Dim codigo As Short
        With oWebAprov
            ' TotalSet is -1 here, while sBuscaDados uses 0. The loop below stops when Retorno is
            ' no longer 0, so an empty set leaves only blank rows.
            .TotalSet = -1
            .MontaSet()

            ' Row 0 is the header, so data starts at row 1.
            codigo = 1
            Do While .Retorno = 0
                Me.grGrid.Row = codigo
                Me.grGrid.Col = 0
                Me.grGrid.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop

                ' Column 0 holds "code - description". grGrid_Click compares this exact text with
                ' the cbRotina items, so both must use the same format.
                Me.grGrid.Text = CStr(.Rotina) & " - " & fGetDescRotina(.Rotina)

                Me.grGrid.Col = 1
                Me.grGrid.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                Me.grGrid.Text = CStr(.Niveis)

                Me.grGrid.Col = 2
                Me.grGrid.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
                ' A Habilitado of 0 shows "Sim", and any other value shows "Não".
                If .Habilitado = 0 Then
                    Me.grGrid.Text = "Sim"
                Else
                    Me.grGrid.Text = "Não"
                End If

                codigo = codigo + 1

                ' The grid grows one row at a time once the pre-sized rows run out. With 10 rows,
                ' writing row 9 makes codigo 10, which is greater than 9, so Rows becomes 11. This
                ' always leaves one blank row after the last record.
                If codigo > (Me.grGrid.Rows - 1) Then Me.grGrid.Rows = codigo + 1

                .LeProximo()
                ' Lets the form process pending events between records so the window stays
                ' responsive during long loads.
                Call DoEvents6()
            Loop
        End With

L0:
        Me.MousePointer = vbDefault

        Exit Sub
L1:
        ' Any error during the fill is reported, and Resume L0 still restores the mouse pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume L0

    End Sub


    ''' <summary>
    ''' Asks for confirmation only while the Cancel toolbar button is active. Otherwise the close
    ''' proceeds untouched.
    ''' </summary>
    private sub Form_QueryUnload(ByRef Cancel As Short,ByRef UnloadMode As Short) Handles Me.QueryUnload

        if not CRTBAR1.CR_BotaoAtivo(TB_Cancelar) then exit sub

        ' Any answer other than Yes returns without setting Cancel, so the close goes ahead.
        If oErr.CR_Msg(1, 36, "Aviso") <> vbYes Then
            Exit Sub
        End If
        ' On Yes, the toolbar's cancel action runs and Cancel is set, so the form stays open after
        ' that action.
        CRTBAR1.CR_ClicaBotao(TB_Cancelar)
        Cancel = True

    End sub

    ''' <summary>
    ''' Errors are ignored here so that unloading cannot be stopped by a failure.
    ''' </summary>
    private sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next

        Me.MousePointer = vbHourglass
        ' Clearing the My.Forms default instance makes the next access create a fresh form rather
        ' than reuse this one.
        My.Forms.f77CadNiveisAprovacao = Nothing
        Me.MousePointer = vbDefault
    End sub

    ''' <summary>
    ''' Reads the approval record for the routine selected in cbRotina and fills each level's option
    ''' buttons, text box and person picker, then the responsible-person picker.
    ''' </summary>
    private sub sBuscaDados()
        On Error GoTo L2
        dim oObjeto as object
        dim i as int32
        oObjeto = nothing
        ' lfLoading stays True until L1, which the normal end, the validation aborts and the error
        ' handler all pass through.
        lfLoading = true

        Me.MousePointer = vbHourglass

        With oWebAprov
            ' The routine code is the trimmed text before the first "-" of the selected item, so
            ' "12 - Compras" gives "12". An item without "-" asks Left for length -1, which raises
            ' an error handled at L2.
            .Rotina = trim(VB.Left(Me.cbRotina.List(Me.cbRotina.ListIndex),InStr(Me.cbRotina.List(Me.cbRotina.ListIndex),"-")-1))
            ' Unlike smostragrid, only the current record after MontaSet is read here; LeProximo
            ' is never called.
            .TotalSet = 0
            .MontaSet()

            ' A non-zero Retorno skips all filling and goes straight to L1.
            If .Retorno = 0 Then
              ' Selects the cbNiveis item whose text equals the stored level count. If none
              ' matches, the current selection is kept.
              For i = 0 To Me.cbNiveis.ListCount -1
                  If Me.cbNiveis.List(i) = .Niveis Then
                      Me.cbNiveis.ListIndex = i
                      Exit For
                  End If
              Next
              ' Runs the click handler directly so its setup for the chosen level count happens
              ' before the level controls are filled.
              cbNiveis_Click
              ' Levels are 0-based here. A Niveis above 10 matches no Case below, so those levels
              ' are left unset.
              For i = 0 To (.Niveis - 1)

                     ' Scans every form control for each level, so the cost grows with levels
                     ' times controls.
                     for each oObjeto  in Controls6
                        if TypeName6(oObjeto) = "OptionButton" then
                            ' A match needs the name, minus its last four characters, to equal
                            ' "optNivel" plus the 1-based level. A name shorter than four
                            ' characters makes Substring raise an error, handled at L2.
                            if oObjeto.Name.ToString.Substring(0, oObjeto.Name.ToString.Length - 4) = "optNivel" & CStr(i + 1)  then
                                ' Level index i uses the numbered fields i+1, so Case 0 reads SN1
                                ' and CodPessoa1, and Case 9 reads SN10 and CodPessoa10. Every
                                ' Case applies the same three-way rule.
                                Select Case i
                                    Case 0
                                        ' SN 0 selects option 0 with the text box disabled. SN 1
                                        ' selects option 1 and shows the person code in the text
                                        ' box. SN 2 selects option 2, unlocks the level's person
                                        ' picker and sets its person.
                                        If .SN1 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                ' Exit For leaves only the control scan for this
                                                ' level. The outer level loop continues with the
                                                ' next level.
                                                Exit For
                                            End If
                                        ' With SN 1, buttons other than index 1 are passed over
                                        ' without changes, and the scan continues.
                                        ElseIf .SN1 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa1)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ' The picker and text-box changes run for each matching
                                        ' button visited, including buttons whose Index is not 2,
                                        ' until the index 2 button ends the scan.
                                        ElseIf .SN1 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa1)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If
                                    ' Same rule as Case 0, using SN2 and CodPessoa2.
                                    Case 1
                                        If .SN2 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN2 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa2)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN2 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa2)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 2
                                        If .SN3 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN3 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa3)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN3 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa3)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 3
                                        If .SN4 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN4 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa4)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN4 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa4)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 4
                                        If .SN5 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN5 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa5)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN5 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa5)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 5
                                        If .SN6 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN6 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa6)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN6 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa6)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 6
                                        If .SN7 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN7 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa7)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN7 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa7)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 7
                                        If .SN8 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN8 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa8)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN8 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa8)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 8
                                        If .SN9 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN9 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa9)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN9 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa9)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                    Case 9
                                        If .SN10 = 0 Then
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 0 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN10 = 1 Then
                                            If oObjeto.Index = 1 Then
                                                txSN(i).Enabled = True
                                                Me.txSN(i).Text = CStr(.CodPessoa10)
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        ElseIf .SN10 = 2 Then
                                            CRMATR(i).CR_iBloqueado = False
                                            CRMATR(i).CR_SetPessoa(.CodPessoa10)
                                            txSN(i).Enabled = False
                                            If oObjeto.Index = 2 Then
                                                oObjeto.Value = True
                                                Exit For
                                            End If

                                        End If

                                End Select

                                ' Reached only for buttons that did not end the scan above, since
                                ' a match exits the For Each first. A still-checked button of this
                                ' level is validated against its inputs here.
                                if  oObjeto.value = true  then
                                   select case   oObjeto.Index
                                      case 1
                                            ' A checked option 1 with a blank text box shows a
                                            ' message and abandons the rest of the load through
                                            ' L1.
                                            If trim(txSN(i).Text) = "" then
                                              MsgBox6("Nenhum nível de chefia foi informado para o Nível de aprovação " & CStr(Me.cbNiveis.List(i)) , vbCritical  ,"Aviso")
                                              GoTo L1
                                           end if
                                      case 2
                                         ' A checked option 2 with mCodPessoa(i) equal to 0 shows
                                         ' a message and abandons the load the same way.
                                         if  mCodPessoa(i) = 0 then
                                              MsgBox6("Nenhum colaborador selecionado para p Nível de aprovação " & CStr(Me.cbNiveis.List(i)) , vbCritical  ,"Aviso")
                                              GoTo L1
                                         end if
                                   end select
                                end if
                           end if
                        end if

                     next

              Next
              ' The responsible person is set once, after all level controls are filled.
              CRMATRResp.CR_SetPessoa(.CodPessoaResp)

            End If
        End With

' Common exit for success, validation abort and errors: lowers the loading flag and restores the
' pointer.
L1:
        lfLoading = false
        Me.MousePointer = vbDefault

        Exit Sub

L2:
        ' The return value of the error dialog is stored in i only because the loop is finished by
        ' this point.
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly, "Busca Instituição de Ensino", 0)
        Resume L1


    End Sub


    ''' <summary>
    ''' Selecting a grid row selects its routine in cbRotina. Clicking a blank row switches the
    ''' toolbar to search instead.
    ''' </summary>
    private sub grGrid_Click() Handles grGrid.Click
        with grGrid
            ' Column 0 is read because it holds the "code - description" text written by
            ' smostragrid.
            .Col = 0
            ' Blank rows, including the trailing empty row smostragrid always leaves, trigger
            ' Pesquisar and apply that toolbar state.
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(TB_Pesquisar)
                CRTBAR1.CR_SetBarra("122220")
                Exit Sub
            End If
            Dim i As Int16
            ' Only an item with exactly the same text is selected. With no match, cbRotina keeps
            ' its current selection.
            For i = 0 To Me.cbRotina.ListCount - 1
                If Me.cbRotina.List(i) = .Text Then
                    Me.cbRotina.ListIndex = i
                    Exit For
                End If
            Next

            ' Extends the selection to the last column so the whole row appears selected.
            .ColSel = .Cols - 1

            ' Applies the toolbar state string used when a routine row is chosen.
            CRTBAR1.CR_SetBarra("211210")

        End with
    end sub

End Class
