' Configures and opens a shared picklist control when one of the cmdPlstPr buttons is clicked. The
' clicked button's index selects the catalog, and flags on P_CAD choose between the rescission and
' admission catalogs. The login object's database class and connection are copied into the
' picklist first so that it can query.
Imports VBLibrary

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77CACadastroDetalhe
    Inherits VBLibrary.VB6Form
    '****************************************
    'Dimensionamento de variaveis
    '****************************************

    Dim infRais As Short
    Dim lfModoEdicao As Short, liOrdem As Short, lfLoading As Boolean

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Buttons in this array share one click handler; each button's Index (0 to 3) picks which
    ''' catalog PL1 shows.
    ''' </summary>
    Public cmdPlstPr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    Private Sub cmdPlstPr_Click(ByRef Index As Short)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '** Para a Picklist funcionar
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        'Indica qual Picklist sera ativada
        PL1.Indice = Index

        ' Indexes other than 0 to 3 leave Tipo, Titulo and Sql as set by the previous call, and
        ' PL1 is still activated with them.
        Select Case Index
            Case 0 '** Codigos de Nivel
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                PL1.Titulo = "Nível"
                PL1.Sql = "NIVELCUR"
            Case 1 '** <Codigo de Caracteristica>FGTS
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                ' Rescission takes precedence: with P_cadCdResc set, P_cadCdAdm is not checked, so
                ' Index 1 with both set opens FGCAURES.
                If P_CAD.P_cadCdResc Then
                    PL1.Titulo = "Cód. Rescisão FGTS"
                    PL1.Sql = "FGCAURES"
                Else
                    If P_CAD.P_cadCdAdm <> 0 Then
                        PL1.Titulo = "Tipos de Admissão FGTS"
                        PL1.Sql = "TPADFGTS"
                    Else
                        'Catálogo dos códigos de Causas de Rescisão para o ESocial
                        If P_CAD.P_cadTpAfHomologNet Then
                            ' Either the HomologNet flag or the eSocial flag selects the same
                            ' CAUSARES catalog; with neither set, Titulo and Sql keep their
                            ' earlier values.
                            PL1.Titulo = "Causa Rescisão Humanus"
                            PL1.Sql = "CAUSARES"
                            'Catálogo dos códigos de motivos dos desligamentos do eSocial
                        ElseIf P_CAD.P_cadTpRescESocial Then
                            PL1.Titulo = "Causa Rescisão Humanus"
                            PL1.Sql = "CAUSARES"
                        End If
                    End If
                End If

            Case 2 '** <Codigo de Caracteristica>RAIS
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                If P_CAD.P_cadCdResc Then
                    PL1.Titulo = "Cód. Rescisão RAIS"
                    PL1.Sql = "RACAURES"
                ElseIf P_CAD.P_cadCdAdm <> 0 Then
                    PL1.Titulo = "Tipos de Admissão RAIS"
                    PL1.Sql = "TPADRAIS"
                End If

            Case 3 '** <Codigo de Caracteristica>CAGED
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crListEmLinha
                If P_CAD.P_cadCdResc Then
                    PL1.Titulo = "Cód. Rescisão CAGED"
                    PL1.Sql = "CAGEDRES"
                Else
                    If P_CAD.P_cadCdAdm <> 0 Then
                        PL1.Titulo = "Tipos de Admissão CAGED"
                        PL1.Sql = "TPADCAGE"
                    End If
                End If
        End Select

        ' Activation runs only after every property is set, so the query uses the connection,
        ' index and catalog chosen above.
        PL1.Ativa()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
