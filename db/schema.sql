-- CadGer: the tables that its jobs use (PostgreSQL).

-- Companies (company picker, Cadastros > Empresas).
CREATE TABLE EMPRESA (
    empCodEmpresa         VARCHAR(10) PRIMARY KEY,
    empRazaoSocial        VARCHAR(100),
    empNomeFantasia       VARCHAR(100),
    empTipoEmpresa        VARCHAR(1),
    empCodEmpresaHolding  VARCHAR(10),
    empChaveAtivacao      VARCHAR(20),
    empLogotipo           BYTEA,
    empReserva            VARCHAR(100),
    empChave              VARCHAR(100)
);

-- The suite's modules.
CREATE TABLE SIS_MODULO (
    NroModulo  INTEGER PRIMARY KEY,
    Nome       VARCHAR(60)
);
INSERT INTO SIS_MODULO (NroModulo, Nome) VALUES (1, 'Cadastros Gerais');

-- Options of each module (module-options manager).
CREATE TABLE OPCAO_MODULO (
    NroModulo  INTEGER,
    NroOpcao   INTEGER,
    Valor      VARCHAR(255),
    PRIMARY KEY (NroModulo, NroOpcao)
);

-- Privileges of each user on the resources of a module (security manager).
CREATE TABLE SEG_RECURSO (
    CodUsuario  VARCHAR(30),
    NroModulo   INTEGER,
    ItemID      VARCHAR(20),
    Privilegio  VARCHAR(40),
    PRIMARY KEY (CodUsuario, NroModulo, ItemID)
);

-- Profiles of the suite and those of each user (security manager).
CREATE TABLE SEG_PERFIL (
    CodPerfil  VARCHAR(30) PRIMARY KEY
);
CREATE TABLE SEG_USUARIO_PERFIL (
    CodUsuario  VARCHAR(30),
    CodPerfil   VARCHAR(30),
    PRIMARY KEY (CodUsuario, CodPerfil)
);

-- Audit trail.
CREATE TABLE AUDITORIA (
    DataHora    TIMESTAMP,
    CodUsuario  VARCHAR(30),
    CodEmpresa  VARCHAR(10),
    NroModulo   INTEGER,
    Texto       VARCHAR(255)
);

-- Help topics of each screen.
CREATE TABLE TBLINTERNET (
    CODTELA           INTEGER PRIMARY KEY,
    codhelpcontextid  INTEGER,
    arquivo           VARCHAR(255)
);

-- Versions of the programs.
CREATE TABLE SIS_VERSAO_PROGRAMA (
    vpgNomePrograma  VARCHAR(8) PRIMARY KEY,
    vpgVersao        VARCHAR(20),
    vpgTamanho       INTEGER,
    vpgDataHora      VARCHAR(20)
);

-- Addresses by postal code (CEP), for the address look-ups of the registers.
CREATE TABLE LOGRADOURO_CEP (
    Cep      VARCHAR(8) PRIMARY KEY,
    TpLogr   VARCHAR(10),
    NoLogr   VARCHAR(100),
    Bairro   VARCHAR(60),
    Cidade   VARCHAR(60),
    UnidFed  VARCHAR(2),
    CodMun   VARCHAR(10)
);

-- Routines of the approval levels.
CREATE TABLE APROVACAO_ROTINA (
    Rotina     INTEGER PRIMARY KEY,
    Descricao  VARCHAR(60)
);

-- States (auxiliary code table: code and name).
CREATE TABLE ESTADO (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);

-- Municipalities (Cadastros > Municípios).
CREATE TABLE CAD_MUNICIPIO (
    Codigo       INTEGER PRIMARY KEY,
    Denominacao  VARCHAR(60),
    Estado       VARCHAR(2),
    CodMunIBGE   VARCHAR(10)
);

-- Edit masks of formatted fields (Cadastros > Máscara de Edição).
CREATE TABLE MASCARA_EDICAO (
    masNroCampo          INTEGER,
    masCampoDesemp       VARCHAR(20),
    masDenominacaoCampo  VARCHAR(60),
    masEdicao            VARCHAR(40),
    masEdicaoFormat      VARCHAR(40),
    masEdicaoMask        VARCHAR(40),
    masReserva           VARCHAR(40),
    PRIMARY KEY (masNroCampo, masCampoDesemp)
);

-- Projetos, Atividades dos Projetos, Times dos Projetos (Cadastros > Projetos, 13-15).
CREATE TABLE PROJETO (
    prjCodProjeto   VARCHAR(20) PRIMARY KEY,
    prjDenominacao  VARCHAR(100),
    prjReserva      VARCHAR(100),
    prjHabilitado   SMALLINT
);
CREATE TABLE PROJETO_ATIVIDADE (
    CodProjeto    VARCHAR(20),
    CodAtividade  VARCHAR(20),
    Denominacao   VARCHAR(100),
    Habilitado    SMALLINT,
    PRIMARY KEY (CodProjeto, CodAtividade)
);
CREATE TABLE PROJETO_TIME (
    CodTime      VARCHAR(20) PRIMARY KEY,
    Denominacao  VARCHAR(100),
    Habilitado   SMALLINT
);
-- People apportioned to projects (read by the project's delete check, per apportionment type 0/1/2).
CREATE TABLE PROJETO_PESSOA (
    pjpCodPessoa   INTEGER,
    pjpCodProjeto  VARCHAR(20)
);
CREATE TABLE PROJETO_PESSOA_ATIV (
    pjpCodPessoa   INTEGER,
    pjpCodProjeto  VARCHAR(20)
);
CREATE TABLE PROJETO_PESSOA_ATIV_LOTAC (
    pjpCodPessoa   INTEGER,
    pjpCodProjeto  VARCHAR(20)
);
-- Employees' data (the team's delete check reads pfuCodTime); other registers add their columns.
CREATE TABLE IF NOT EXISTS PESSOA_FUNC (
    pfuCodPessoa  INTEGER
);
ALTER TABLE PESSOA_FUNC ADD COLUMN IF NOT EXISTS pfuCodTime VARCHAR(20);

-- Linhas de Negócio, their projects and allocations, Unidades de Negócio (Cadastros, 35-37 and 41).
CREATE TABLE LINHA_NEGOCIO (
    CodEmpresa  VARCHAR(10),
    CodLinha    VARCHAR(20),
    Descricao   VARCHAR(100),
    Habilitado  SMALLINT,
    PRIMARY KEY (CodEmpresa, CodLinha)
);
-- Lotações linked to a business line.
CREATE TABLE LINHA_NEGOCIO_LOTACAO (
    CodEmpresa  VARCHAR(10),
    CodLinha    VARCHAR(20),
    CodLotacao  VARCHAR(20),
    PRIMARY KEY (CodEmpresa, CodLinha, CodLotacao)
);
CREATE TABLE PROJETO_LINHA_NEGOCIO (
    CodEmpresa   VARCHAR(10),
    CodProjeto   VARCHAR(20),
    Denominacao  VARCHAR(100),
    Reserva      VARCHAR(100),
    Habilitado   SMALLINT,
    PRIMARY KEY (CodEmpresa, CodProjeto)
);
-- Lotação x cost centre x business line x project.
CREATE TABLE LINHA_NEGOCIO_PROJETO (
    CodEmpLotac     VARCHAR(10),
    CodLotacao      VARCHAR(20),
    CodEmpCCusto    VARCHAR(10),
    CodCentroCusto  VARCHAR(20),
    CodEmpLinha     VARCHAR(10),
    CodLinha        VARCHAR(20),
    CodEmpProjeto   VARCHAR(10),
    CodProjeto      VARCHAR(20)
);
CREATE TABLE UNIDADE_NEGOCIO (
    CodEmpresaLotacao  VARCHAR(10),
    CodUnidade         VARCHAR(20),
    Denominacao        VARCHAR(100),
    PRIMARY KEY (CodEmpresaLotacao, CodUnidade)
);
-- The business unit of each lotação.
CREATE TABLE UNIDADE_NEGOCIO_X_LOTACAO (
    CodEmpresaLotacao         VARCHAR(10),
    CodLotacao                VARCHAR(20),
    CodEmpresaLotacaoUnidade  VARCHAR(10),
    CodUnidade                VARCHAR(20),
    PRIMARY KEY (CodEmpresaLotacao, CodLotacao)
);
-- Lotações, the levels of their code, cost centres and the lotação x cost centre map, as these
-- registers read them (the lotação and cost-centre registers own them).
CREATE TABLE IF NOT EXISTS LOTACAO (
    lotCodEmpresa          VARCHAR(10),
    lotCodLotacao          VARCHAR(20),
    lotDenominacao         VARCHAR(100),
    lotHabilitado          SMALLINT,
    lotNodoPai             VARCHAR(20),
    lotChaveAcesso         VARCHAR(255),
    lotTipoLotacao         SMALLINT,
    lotVincProjeto         SMALLINT,
    lotCodLotacaoReduzido  VARCHAR(20),
    lotCodLotacaoMega      VARCHAR(20),
    PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);
CREATE TABLE IF NOT EXISTS ESTRUTURA_LOTACAO (
    eslNroSeql      SMALLINT PRIMARY KEY,
    eslPosInic      SMALLINT,
    eslQtdePos      SMALLINT,
    eslDenominacao  VARCHAR(60)
);
CREATE TABLE IF NOT EXISTS CENTRO_CUSTO (
    ccuCodEmpresa      VARCHAR(10),
    ccuCodCentroCusto  VARCHAR(20),
    ccuDenominacao     VARCHAR(100),
    PRIMARY KEY (ccuCodEmpresa, ccuCodCentroCusto)
);
CREATE TABLE IF NOT EXISTS MAPA_CUSTO (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20)
);
