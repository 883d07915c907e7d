' Loads, lists, saves and deletes e-mail signatures in EML_EMAIL_ASSINATURA over an ADODB
' connection given to the constructor, mapping rows to oEmailAssinatura through
' CRLib80.CRBiblioteca.GetDBValue. Before every operation, ConectAndGetBDClasse opens the
' connection if it is closed, identifies the database from the provider name and, for Oracle and
' PostgreSQL, sets the session date format. Salvar asks ExisteRegistro whether the Id exists, then
' either inserts under a new Id from BuscaProximoId or updates in place. Failures are rethrown as
' a new Exception prefixed with ctObj and the operation name, carrying the original message and
' stack trace.
Option Strict Off
Option Explicit On


Imports System.Collections.Generic
Imports System.Linq

Public Class oCadEmailAssinatura

    Private Const ctObj As String = "oEmailAssinatura:"
    Private oCon As New ADODB.Connection
    Private mBDClasse As Short

#Region "Métodos Gerados Automaticamente"

    'Construtor
    Public Sub New(pConexao As ADODB.Connection)
        ' Replaces the connection made by the field initializer with the caller's, then opens and
        ' checks it at once, so constructing with an unrecognised database throws.
        oCon = pConexao
        ConectAndGetBDClasse()
    End Sub

    'Buscar Por Id
    Public Function Buscar(Id As Integer) As oEmailAssinatura
        Dim slSQL As String
        Dim rstBusca As New ADODB.Recordset
        Try
            ConectAndGetBDClasse()

            slSQL = String.Format("SELECT
					  Id,
                      Descricao,
                      Imagem,
                      LinkHrefImagem
					FROM EML_EMAIL_ASSINATURA
					  WHERE Id = {0}", Id)

            ' Id is an Integer, so the formatted WHERE clause can only hold a number.
            rstBusca = oCon.Execute(slSQL, , 0)
            ' No matching row returns Nothing; the Finally block still closes the recordset on
            ' this early exit.
            If rstBusca.EOF Then
                Buscar = Nothing
                Exit Function
            End If

            With rstBusca

                Buscar = New oEmailAssinatura() With {
                  .Id = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Id")),
                  .Descricao = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Descricao")),
                  .ImagemBytes = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Imagem")),
                  .LinkHrefImagem = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("LinkHrefImagem"))
                }
            End With
        Catch ex As Exception
            Throw New Exception(ctObj & "Buscar Por Id: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        Finally
            ' Closes only a recordset that is still open, so a failure before Execute or an
            ' already closed recordset does not raise a second error here.
            If rstBusca.State <> ADODB.ObjectStateEnum.adStateClosed AndAlso rstBusca IsNot Nothing Then
                rstBusca.Close()
            End If
        End Try
    End Function

    'Buscar Lista
    Public Function Buscar() As List(Of oEmailAssinatura)
        Dim slSQL As String
        Dim rstBusca As New ADODB.Recordset
        Dim Lista As New List(Of oEmailAssinatura)
        Try
            ConectAndGetBDClasse()

            slSQL = "SELECT 
					  Id,
                      Descricao,
                      Imagem,
                      LinkHrefImagem
					FROM EML_EMAIL_ASSINATURA"

            rstBusca = oCon.Execute(slSQL, , 0)

            ' Rows come in whatever order the database returns, since the query has no ORDER BY;
            ' an empty table yields an empty list, not Nothing.
            While Not rstBusca.EOF
                Dim o As New oEmailAssinatura()
                o.Id = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Id"))
                o.Descricao = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Descricao"))
                o.ImagemBytes = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Imagem"))
                o.LinkHrefImagem = CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("LinkHrefImagem"))
                Lista.Add(o)
                rstBusca.MoveNext()
            End While
        Catch ex As Exception
            Throw New Exception(ctObj & "Buscar Lista: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        Finally
            If rstBusca.State <> ADODB.ObjectStateEnum.adStateClosed AndAlso rstBusca IsNot Nothing Then
                rstBusca.Close()
            End If
        End Try

        Return Lista
    End Function

    'Existe Registro
    Private Function ExisteRegistro(Id As Integer) As Boolean
        Dim slSQL As String
        Dim rstBusca As New ADODB.Recordset

        Try
            ConectAndGetBDClasse()

            ' COUNT always yields one row, so Total can be read without an EOF check; a Total of 0
            ' means the Id is free.
            slSQL = String.Format("SELECT 
					  COUNT (Id) AS Total 
					FROM EML_EMAIL_ASSINATURA
					  WHERE Id = {0}", Id)

            rstBusca = oCon.Execute(slSQL, , 0)
            Return CRLib80.CRBiblioteca.GetDBValue(rstBusca.Fields("Total")) > 0
        Catch ex As Exception
            Throw New Exception(ctObj & "ExisteRegistro: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        Finally
            If rstBusca.State <> ADODB.ObjectStateEnum.adStateClosed AndAlso rstBusca IsNot Nothing Then
                rstBusca.Close()
            End If
        End Try
    End Function

    'Salvar
    Public Function Salvar(Assinatura As oEmailAssinatura) As Integer
        Dim Id As ADODB.Parameter
        Dim Descricao As ADODB.Parameter
        Dim Imagem As ADODB.Parameter
        Dim LinkHrefImagem As ADODB.Parameter
        Dim oCMDSalvar As New ADODB.Command

        Try
            ConectAndGetBDClasse()

            ' An Id not in the table, such as 0 on a new object, is replaced by the next Id before
            ' inserting, and that new Id is written back to the object and returned.
            If Not ExisteRegistro(Assinatura.Id) Then

                Assinatura.Id = BuscaProximoId()

                With oCMDSalvar
                    .Name = "Salvar"
                    .CommandType = ADODB.CommandTypeEnum.adCmdText
                    .CommandText = "INSERT INTO EML_EMAIL_ASSINATURA (Id, Descricao, Imagem, LinkHrefImagem) VALUES (?, ?, ?, ?)"
                    ' Parameters are positional, so they are appended in placeholder order: Id,
                    ' Descricao, Imagem, LinkHrefImagem here, and Id last for the UPDATE below.
                    Id = .CreateParameter("Id", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 10, Assinatura.Id)
                    Descricao = .CreateParameter("Descricao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 70, Assinatura.Descricao)
                    ' The binary parameter is sized as the image length plus 100 bytes and filled
                    ' with AppendChunk; ImagemBytes must not be Nothing, because its Length is
                    ' read.
                    Imagem = .CreateParameter("Imagem", ADODB.DataTypeEnum.adLongVarBinary, ADODB.ParameterDirectionEnum.adParamInput, Assinatura.ImagemBytes.Length + 100)
                    Imagem.AppendChunk(Assinatura.ImagemBytes)
                    LinkHrefImagem = .CreateParameter("LinkHrefImagem", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, Assinatura.LinkHrefImagem)
                    .Parameters.Append(Id)
                    .Parameters.Append(Descricao)
                    .Parameters.Append(Imagem)
                    .Parameters.Append(LinkHrefImagem)
                End With

            Else

                With oCMDSalvar

                    .Name = "Editar"
                    .CommandType = ADODB.CommandTypeEnum.adCmdText
                    .CommandText = "UPDATE EML_EMAIL_ASSINATURA SET Descricao = ?, Imagem = ?, LinkHrefImagem = ? WHERE Id = ?"
                    Descricao = .CreateParameter("Descricao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 70, Assinatura.Descricao)
                    Imagem = .CreateParameter("Imagem", ADODB.DataTypeEnum.adLongVarBinary, ADODB.ParameterDirectionEnum.adParamInput, Assinatura.ImagemBytes.Length + 100)
                    Imagem.AppendChunk(Assinatura.ImagemBytes)
                    LinkHrefImagem = .CreateParameter("LinkHrefImagem", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, Assinatura.LinkHrefImagem)
                    Id = .CreateParameter("Id", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 10, Assinatura.Id)
                    .Parameters.Append(Descricao)
                    .Parameters.Append(Imagem)
                    .Parameters.Append(LinkHrefImagem)
                    .Parameters.Append(Id)

                End With

            End If
            ' The connection is attached only after the parameters are built, and the same
            ' execution path serves both insert and update.
            oCMDSalvar.Prepared = True
            oCMDSalvar.ActiveConnection = oCon
            oCMDSalvar.Execute(, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Salvar = Assinatura.Id

        Catch ex As Exception
            Throw New Exception(ctObj & "Salvar: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        End Try

    End Function

    'Buscar Proximo Id
    Private Function BuscaProximoId() As Integer
        Dim slSQL As String

        Dim rstConsulta As New ADODB.Recordset
        Try
            ConectAndGetBDClasse()

            slSQL = "SELECT MAX (Id) AS Id FROM EML_EMAIL_ASSINATURA"
            rstConsulta = oCon.Execute(slSQL, , 0)
            ' The next Id is the current maximum plus one; for example, 12 gives 13.
            BuscaProximoId = CRLib80.CRBiblioteca.GetDBValue(rstConsulta.Fields("Id")) + 1

        Catch ex As Exception
            Throw New Exception(ctObj & "Buscar Prox. Id Assinatura: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        Finally
            If rstConsulta.State <> ADODB.ObjectStateEnum.adStateClosed AndAlso rstConsulta IsNot Nothing Then
                rstConsulta.Close()
            End If
        End Try
    End Function

    'Excluir Por Id
    Public Sub Excluir(Id As Integer)
        Dim slSQL As String

        Try
            ConectAndGetBDClasse()

            ' Deleting an Id that has no row affects nothing and raises no error.
            slSQL = String.Format("DELETE FROM EML_EMAIL_ASSINATURA
					  WHERE Id = {0}", Id)

            oCon.Execute(slSQL, , 0)
        Catch ex As Exception
            Throw New Exception(ctObj & "Excluir Por Id: " & ex.Message & " " & vbNewLine & ex.StackTrace)
        End Try
    End Sub

#End Region

    Private Sub ConectAndGetBDClasse()
        If oCon.State = ADODB.ObjectStateEnum.adStateClosed Then
            oCon.Open()
        End If
        ' The DBMS name reported by the provider is matched case-insensitively in this order, and
        ' the first match wins; for example, Microsoft SQL Server maps to SQLServer.
        Dim nomeDoGerenciador As String = oCon.Properties("DBMS Name").Value
        If nomeDoGerenciador.ToUpper.Contains("ACCESS") Then
            mBDClasse = eBancos.Access
        ElseIf nomeDoGerenciador.ToUpper.Contains("ORACLE") Then
            mBDClasse = eBancos.Oracle
            ' Oracle sessions are switched to day-month-year dates; because this runs before every
            ' operation, the setting is applied again each time.
            Dim SQL As String = "ALTER SESSION Set NLS_DATE_FORMAT='DD-MM-YYYY'"
            oCon.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        ElseIf nomeDoGerenciador.ToUpper.Contains("SQL SERVER") Or nomeDoGerenciador.ToUpper.Contains("SQLSERVER") Then
            mBDClasse = eBancos.SQLServer
        ElseIf nomeDoGerenciador.ToUpper.Contains("POSTGRES") Then
            mBDClasse = eBancos.POSTGRES
            ' PostgreSQL gets the European DateStyle, which puts the day before the month.
            Dim SQL As String = "Set DateStyle='European'"
            oCon.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        ElseIf nomeDoGerenciador.ToUpper.Contains("HANA") Or nomeDoGerenciador.ToUpper.Contains("HDB") Or nomeDoGerenciador.ToUpper.Contains("B1") Then
            mBDClasse = eBancos.Hana
        Else
            ' A name that matches none of the checks stops the operation with this exception.
            Throw New Exception("Falha ao conectar ao banco de dados. Verifique o BancoAntual e a CnxString no .config")
        End If
    End Sub
End Class
