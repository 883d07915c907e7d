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

-- Bank agencies and company cash accounts, bank groups and the agency-group links (Cadastros > Bancos).
CREATE TABLE BANCO_AGENCIA (
    bcoCodBancoAgencia   VARCHAR(8) PRIMARY KEY,
    bcoCodBanco          VARCHAR(10),
    bcoNomeBanco         VARCHAR(40),
    bcoNroAgenciaDigito  VARCHAR(20),
    bcoNomeAgencia       VARCHAR(40),
    bcoTipoBancoAgencia  SMALLINT,
    bcoPracaAgencia      VARCHAR(40),
    bcoEndRua            VARCHAR(60),
    bcoEndNumero         VARCHAR(10),
    bcoEndComplem        VARCHAR(30),
    bcoEndBairro         VARCHAR(40),
    bcoEndCidade         VARCHAR(40),
    bcoEndEstado         VARCHAR(2),
    bcoEndCEP            VARCHAR(8),
    bcoTelefone          VARCHAR(20),
    bcoRamal             VARCHAR(10),
    bcoFax               VARCHAR(20),
    bcoReserva           VARCHAR(40),
    bcoCodAgrup          INTEGER,
    bcoHabilitado        SMALLINT
);
CREATE TABLE BANCO_AGRUPAMENTO (
    bcaCodAgrup     INTEGER PRIMARY KEY,
    bcaDenominacao  VARCHAR(60)
);
CREATE TABLE BANCO_GRUPO (
    bcgCodAgrup         INTEGER,
    bcgCodBancoAgencia  VARCHAR(8),
    PRIMARY KEY (bcgCodAgrup, bcgCodBancoAgencia)
);

-- Suppliers (service providers of benefits), their types, and the registers that use them (Cadastros > Fornecedores).
CREATE TABLE PRESTADOR_BENEFICIO (
    prsCodEmpresa       VARCHAR(10),
    prsCodPrestador     VARCHAR(20),
    prsRazaoSocial      VARCHAR(40),
    prsNomeFantasia     VARCHAR(40),
    prsTipoEmpresa      SMALLINT,
    prsCGCCompleto      VARCHAR(20),
    prsCEINumero        VARCHAR(20),
    prsCPFNumeroDigito  VARCHAR(20),
    prsInscrEstadual    VARCHAR(20),
    prsInscrMunicipal   VARCHAR(20),
    prsEndRua           VARCHAR(60),
    prsEndNumero        VARCHAR(10),
    prsEndComplem       VARCHAR(30),
    prsEndBairro        VARCHAR(40),
    prsEndCidade        VARCHAR(40),
    prsEndEstado        VARCHAR(2),
    prsEndCEP           VARCHAR(8),
    prsTelefone         VARCHAR(20),
    prsRamal            VARCHAR(10),
    prsFax              VARCHAR(20),
    prsNomeContato      VARCHAR(40),
    prsReserva          VARCHAR(40),
    prsRegistroANS      VARCHAR(10),
    prsClinica          SMALLINT,
    prsHabilitado       SMALLINT,
    prsTipoFornecedor   VARCHAR(8),
    PRIMARY KEY (prsCodEmpresa, prsCodPrestador)
);
CREATE TABLE PRESTADOR_VINC_BNF_GRP_RUB (
    CodEmpresaPrestador  VARCHAR(10),
    CodPrestador         VARCHAR(20)
);
CREATE TABLE PRESTADOR_LINHA_DEPARA (
    CodEmpresaPrestador  VARCHAR(10),
    CodPrestador         VARCHAR(20)
);
CREATE TABLE PRESTADOR_VINC_LOCAL (
    CodEmpresaPrestador  VARCHAR(10),
    CodPrestador         VARCHAR(20)
);
CREATE TABLE PRESTADOR_VINC_LOCAL_CAD_EFL (
    CodEmpresaPrestador  VARCHAR(10),
    CodPrestador         VARCHAR(20)
);
CREATE TABLE PRESTADOR_VINC_LOCAL_EFL (
    CodEmpresaPrestador  VARCHAR(10),
    CodPrestador         VARCHAR(20)
);
-- Supplier types (auxiliary code table: code and name).
CREATE TABLE TPFORNEC (
    cadCodDetAssunto  VARCHAR(8) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);
-- Benefits and transport lines, as far as the supplier delete check reads them.
CREATE TABLE BENEFICIO (
    bnfCodEmpresa    VARCHAR(10),
    bnfCodPrestador  VARCHAR(20)
);
CREATE TABLE LINHA (
    linCodPrestador  VARCHAR(20)
);
