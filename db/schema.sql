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

-- Lotações and Áreas da Empresa (Cadastros > Lotações, Cadastros > Áreas da Empresa).
SET client_min_messages = warning;
-- Tables that other registers share are made only where missing, with the columns these jobs use.
-- The levels of the lotação code (general library and the "Estrutura do Código" tab).
CREATE TABLE IF NOT EXISTS ESTRUTURA_LOTACAO (
    eslNroSeql      INTEGER PRIMARY KEY,
    eslPosInic      INTEGER,
    eslQtdePos      INTEGER,
    eslDenominacao  VARCHAR(30)
);
-- The lotações of each company, their tree (parent node, access key) and the names of the levels above each.
CREATE TABLE IF NOT EXISTS LOTACAO (
    lotCodEmpresa  VARCHAR(10),
    lotCodLotacao  VARCHAR(20),
    PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotDenominacao VARCHAR(70);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotHabilitado SMALLINT DEFAULT 0;
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotNodoPai VARCHAR(20);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotChaveAcesso VARCHAR(255);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotTipoLotacao SMALLINT DEFAULT 0;
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotVincProjeto SMALLINT DEFAULT 0;
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotCodLotacaoReduzido VARCHAR(12);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotCodLotacaoMega VARCHAR(17);
ALTER TABLE LOTACAO ADD COLUMN IF NOT EXISTS lotNroPosSubDv1 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv1 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv2 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv2 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv3 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv3 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv4 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv4 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv5 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv5 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv6 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv6 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv7 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv7 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv8 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv8 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv9 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv9 VARCHAR(30),
    ADD COLUMN IF NOT EXISTS lotNroPosSubDv10 SMALLINT, ADD COLUMN IF NOT EXISTS lotDenomSubDv10 VARCHAR(30);
-- What uses a lotação (a lotação in use is not deleted).
CREATE TABLE IF NOT EXISTS PESSOA_FUNC (pfuCodPessoa INTEGER PRIMARY KEY);
ALTER TABLE PESSOA_FUNC ADD COLUMN IF NOT EXISTS pfuCodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS MOVIMENTO (movCodLotacao VARCHAR(20));
ALTER TABLE MOVIMENTO ADD COLUMN IF NOT EXISTS movCodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS SAU_CIPA (cipCodLotacao VARCHAR(20));
ALTER TABLE SAU_CIPA ADD COLUMN IF NOT EXISTS cipCodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS CES_QL_EXISTENTE (CodLotacao VARCHAR(20));
ALTER TABLE CES_QL_EXISTENTE ADD COLUMN IF NOT EXISTS CodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS CES_QL_PLANEJADO (CodLotacao VARCHAR(20));
ALTER TABLE CES_QL_PLANEJADO ADD COLUMN IF NOT EXISTS CodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS RATEIO_LOTAC (rtlCodLotacao VARCHAR(20));
ALTER TABLE RATEIO_LOTAC ADD COLUMN IF NOT EXISTS rtlCodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS HIST_LOTACAO (hltCodLotacao VARCHAR(20));
ALTER TABLE HIST_LOTACAO ADD COLUMN IF NOT EXISTS hltCodLotacao VARCHAR(20);
CREATE TABLE IF NOT EXISTS FICHAFINANC_HEADER (fihCodLotacao VARCHAR(20));
ALTER TABLE FICHAFINANC_HEADER ADD COLUMN IF NOT EXISTS fihCodLotacao VARCHAR(20);
-- Cost centres and the lotação's share in each (plain and alternative).
CREATE TABLE IF NOT EXISTS CENTRO_CUSTO (
    ccuCodEmpresa      VARCHAR(10),
    ccuCodCentroCusto  VARCHAR(20),
    PRIMARY KEY (ccuCodEmpresa, ccuCodCentroCusto)
);
ALTER TABLE CENTRO_CUSTO ADD COLUMN IF NOT EXISTS ccuDenominacao VARCHAR(60);
CREATE TABLE IF NOT EXISTS MAPA_CUSTO (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20),
    mapParticipacao    NUMERIC(7,2),
    mapReserva         VARCHAR(40),
    PRIMARY KEY (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto)
);
CREATE TABLE IF NOT EXISTS MAPA_CUSTOALT (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20),
    mapParticipacao    NUMERIC(7,2),
    mapReserva         VARCHAR(40),
    PRIMARY KEY (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto)
);
-- Labour types (auxiliary code table) and the lotação's.
CREATE TABLE IF NOT EXISTS MAOOBRA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);
CREATE TABLE IF NOT EXISTS LOTACAO_MDO (
    lmoCodEmpresa  VARCHAR(10),
    lmoCodLotacao  VARCHAR(20),
    lmoCodMaoObra  VARCHAR(10),
    PRIMARY KEY (lmoCodEmpresa, lmoCodLotacao, lmoCodMaoObra)
);
-- Project teams and the lotação's.
CREATE TABLE IF NOT EXISTS PROJETO_TIME (CodTime VARCHAR(10) PRIMARY KEY);
ALTER TABLE PROJETO_TIME ADD COLUMN IF NOT EXISTS Denominacao VARCHAR(60);
ALTER TABLE PROJETO_TIME ADD COLUMN IF NOT EXISTS Habilitado SMALLINT;
CREATE TABLE IF NOT EXISTS LOTACAO_TIME (
    ltmCodEmpresa  VARCHAR(10),
    ltmCodLotacao  VARCHAR(20),
    ltmCodTime     VARCHAR(10),
    PRIMARY KEY (ltmCodEmpresa, ltmCodLotacao, ltmCodTime)
);
-- Goals of a lotação for the portal (CST0086).
CREATE TABLE IF NOT EXISTS WEB_LOTACAO_META (
    CodEmpresa  VARCHAR(10),
    CodLotacao  VARCHAR(20),
    Meta1       VARCHAR(250),
    Meta2       VARCHAR(250),
    Meta3       VARCHAR(250),
    Meta4       VARCHAR(250),
    PRIMARY KEY (CodEmpresa, CodLotacao)
);
-- Areas of the company and the lotações linked to each.
CREATE TABLE IF NOT EXISTS CAD_AREA (
    CodArea      VARCHAR(10) PRIMARY KEY,
    Denominacao  VARCHAR(30)
);
CREATE TABLE IF NOT EXISTS CAD_AREA_LOTACAO (
    CodEmpresa  VARCHAR(10),
    CodArea     VARCHAR(10),
    CodLotacao  VARCHAR(20),
    PRIMARY KEY (CodEmpresa, CodLotacao)
);
-- Occupational-health registers kept per lotação (copied to a new lotação from its twin).
CREATE TABLE IF NOT EXISTS SAU_LOT_CRG_EXAME (
    lceCodEmpresa   VARCHAR(10),
    lceCodLotacao   VARCHAR(20),
    lceCodCargo     VARCHAR(10),
    lceCodEmpExMed  VARCHAR(10),
    lceCodExame     VARCHAR(10),
    PRIMARY KEY (lceCodEmpresa, lceCodLotacao, lceCodCargo, lceCodEmpExMed, lceCodExame)
);
CREATE TABLE IF NOT EXISTS SAU_LOT_CRG_EXAME_PER (
    lcpCodEmpresa     VARCHAR(10),
    lcpCodLotacao     VARCHAR(20),
    lcpCodCargo       VARCHAR(10),
    lcpCodExame       VARCHAR(10),
    lcpPeriodicidade  INTEGER,
    PRIMARY KEY (lcpCodEmpresa, lcpCodLotacao, lcpCodCargo, lcpCodExame)
);
CREATE TABLE IF NOT EXISTS SAU_MAPA_RISCO (
    mprCodEmpresa    VARCHAR(10),
    mprCodLotacao    VARCHAR(20),
    mprDataRegistro  DATE,
    mprCodEmpExMed   VARCHAR(10),
    mprCodRisco      VARCHAR(10),
    mprDescricao     VARCHAR(100),
    PRIMARY KEY (mprCodEmpresa, mprCodLotacao, mprDataRegistro, mprCodEmpExMed, mprCodRisco)
);
CREATE TABLE IF NOT EXISTS SAU_MAPA_RISCO_EQP (
    mreCodEmpresa      VARCHAR(10),
    mreCodLotacao      VARCHAR(20),
    mreDataRegistro    DATE,
    mreCodEquipamento  VARCHAR(10),
    PRIMARY KEY (mreCodEmpresa, mreCodLotacao, mreDataRegistro, mreCodEquipamento)
);
CREATE TABLE IF NOT EXISTS SAU_LOTACAO_LOCAL (
    sllCodEmpresa  VARCHAR(10),
    sllCodLotacao  VARCHAR(20),
    sllCodLocal    VARCHAR(10),
    PRIMARY KEY (sllCodEmpresa, sllCodLotacao, sllCodLocal)
);
