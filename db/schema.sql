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

-- Centros de Custo and Centros de Resultados (Cadastros > Centros de Custo / Centros de Resultados).
CREATE TABLE CENTRO_CUSTO (
    ccuCodEmpresa          VARCHAR(10),
    ccuCodCentroCusto      VARCHAR(20),
    ccuDenominacao         VARCHAR(60),
    ccuCodCentroCustoMega  VARCHAR(20),
    ccuCodPatrAfetacao     VARCHAR(20),
    ccuHabilitado          SMALLINT DEFAULT 0,
    PRIMARY KEY (ccuCodEmpresa, ccuCodCentroCusto)
);
-- The breaks of the cost-centre code (one row per level).
CREATE TABLE ESTRUTURA_CCUSTO (
    escNroSeql      SMALLINT PRIMARY KEY,
    escPosInic      SMALLINT,
    escQtdePos      SMALLINT,
    escDenominacao  VARCHAR(60)
);
CREATE TABLE CENTRO_RESULTADO (
    crsCodEmpresa          VARCHAR(10),
    crsCodCentroResultado  VARCHAR(20),
    crsDenominacao         VARCHAR(60),
    PRIMARY KEY (crsCodEmpresa, crsCodCentroResultado)
);
CREATE TABLE VINC_CENTRO_RESULTADO (
    vccCodEmpresa          VARCHAR(10),
    vccCodCentroResultado  VARCHAR(20),
    vccCodCentroCusto      VARCHAR(20),
    PRIMARY KEY (vccCodEmpresa, vccCodCentroResultado, vccCodCentroCusto)
);
-- Read by the cost-centre delete check (other registers use these tables too).
CREATE TABLE IF NOT EXISTS PESSOA_FUNC (
    pfuCodPessoa       INTEGER PRIMARY KEY
);
ALTER TABLE PESSOA_FUNC ADD COLUMN IF NOT EXISTS pfuCodCentroCusto VARCHAR(20);
CREATE TABLE IF NOT EXISTS CONTA_CONTABIL (
    ccoCodEmpresa      VARCHAR(10),
    ccoCodPlanoContas  VARCHAR(30)
);
ALTER TABLE CONTA_CONTABIL ADD COLUMN IF NOT EXISTS ccoCaracOrgCentroCusto VARCHAR(20);
CREATE TABLE IF NOT EXISTS MAPA_CUSTO (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20),
    mapParticipacao    NUMERIC(7,2),
    mapReserva         VARCHAR(40),
    PRIMARY KEY (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto)
);
CREATE TABLE IF NOT EXISTS MOVIMENTO (
    movCodCentroCusto  VARCHAR(20)
);

-- Indicadores Econômicos (Cadastros > Indicadores Econômicos): indicators, quotations, note composition.
CREATE TABLE INDIC_ECONOMICO (
    iecCodIndicEconomico   VARCHAR(8) PRIMARY KEY,
    iecSimboloIndicEconom  VARCHAR(8),
    iecDenominacao         VARCHAR(30),
    iecTipoIndicEconom     SMALLINT,
    iecMoeda               SMALLINT,
    iecReserva             VARCHAR(40)
);
CREATE TABLE INDICE_FATOR (
    ifaCodIndicEconomico   VARCHAR(8),
    ifaDtInicVigencia      DATE,
    ifaValorIndice         NUMERIC(18,7),
    ifaFatorMultiplicacao  NUMERIC(18,7),
    ifaFatorDivisao        NUMERIC(18,7),
    ifaReserva             VARCHAR(40),
    PRIMARY KEY (ifaCodIndicEconomico, ifaDtInicVigencia)
);
CREATE TABLE COMPOSICAO_CEDULAR (
    cceCodIndicEconomico  VARCHAR(8),
    cceValorFacial        NUMERIC(15,2),
    cceReserva            VARCHAR(40),
    PRIMARY KEY (cceCodIndicEconomico, cceValorFacial)
);
