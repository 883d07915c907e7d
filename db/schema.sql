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

-- Sindicatos (Cadastros > Sindicatos): the unions, their parameters and the days left out of their
-- collective vacations.
CREATE TABLE IF NOT EXISTS SINDICATO (
    sinCodSindicato       VARCHAR(3) PRIMARY KEY,
    sinNomeSindicato      VARCHAR(40),
    sinDataDissidio       DATE,
    sinDirigenteSindical  VARCHAR(40),
    sinMesContribSind     INTEGER,
    sinEstabilLicMater    INTEGER,
    sinEstabilDirSindic   INTEGER,
    sinEndRua             VARCHAR(30),
    sinEndNumero          VARCHAR(10),
    sinEndComplem         VARCHAR(10),
    sinEndBairro          VARCHAR(30),
    sinEndCidade          VARCHAR(25),
    sinEndEstado          VARCHAR(2),
    sinEndCEP             VARCHAR(8),
    sinTelefone           VARCHAR(20),
    sinRamal              VARCHAR(10),
    sinFax                VARCHAR(20),
    sinCGCCompleto        VARCHAR(20),
    sinCodigoSindical     VARCHAR(20),
    sinHabilitado         INTEGER,
    sinForCalcMed13       INTEGER,
    sinForApurBase13      INTEGER,
    sinQtdeMeses13        INTEGER,
    sinMaioresMeses13     INTEGER,
    sinForCalcMedFer      INTEGER,
    sinForApurBaseFer     INTEGER,
    sinQtdeMesesFer       INTEGER,
    sinMaioresMesesFer    INTEGER,
    sinForCalcMedAvPrv    INTEGER,
    sinQtdeMesesAvPrv     INTEGER,
    sinMaioresMesesAvPrv  INTEGER
);
CREATE TABLE IF NOT EXISTS SINDICATO_PARAM_GERAIS (
    spgCodSindicato  VARCHAR(3),
    spgCodParam      INTEGER,
    spgDescricao     VARCHAR(60),
    spgParametro     VARCHAR(80),
    PRIMARY KEY (spgCodSindicato, spgCodParam)
);
CREATE TABLE IF NOT EXISTS SINDICATO_DIAS_EXCL_FCOLET (
    sdfCodSindicato  VARCHAR(3),
    sdfDiaExcluido   DATE,
    PRIMARY KEY (sdfCodSindicato, sdfDiaExcluido)
);

-- Características Auxiliares (Cadastros > Características Auxiliares): the auxiliary code tables,
-- listed in CARACTERISTICA_HEADER (cahIdManutencao 1: items kept on the screen). Each table is named
-- by its code, with cadCodDetAssunto and cadDenominacao plus the cad* columns that the screens switch
-- on for it; CARACTERISTICA_DETALHE holds the items the report rpCara prints. ESTADO exists above.
-- Printing first scans the bank agencies (BANCO_AGENCIA, the Bancos/Agências register's table: only
-- its key here, where that register's section has not made it).
CREATE TABLE IF NOT EXISTS BANCO_AGENCIA (
    bcoCodBancoAgencia  VARCHAR(10) PRIMARY KEY
);
CREATE TABLE IF NOT EXISTS CARACTERISTICA_HEADER (
    cahCodAssunto    VARCHAR(8) PRIMARY KEY,
    cahDenominacao   VARCHAR(60),
    cahIdManutencao  INTEGER,
    cahReserva       VARCHAR(40)
);
CREATE TABLE IF NOT EXISTS CARACTERISTICA_DETALHE (
    cadCodAssunto     VARCHAR(8),
    cadCodDetAssunto  VARCHAR(10),
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS NIVELCUR (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS FGCAURES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS CAGEDRES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS MAOOBRA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS TPFORNEC (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE IF NOT EXISTS ESTCIVIL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS NACIONAL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS CATEGTRA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS RACACOR (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS RACAURES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS VINCRAIS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPLOGRAD (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS GRAUINST (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10),
    cadGrauInstESocial VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS HABILID (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodNivel       VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS CAUSARES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPADCAGE (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPADFGTS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPADRAIS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TIPCONTR (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodTipoContrTRCT VARCHAR(10),
    cadCodTipoContrEsocial VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS PRAZOSPD (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadPrazo          VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPAFHNET (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodCausaRescHumanus VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TPRSESOC (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodCausaRescHumanusES VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS TIPOSAL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadTipoSalHmlg    VARCHAR(10),
    cadTipoSalESocial VARCHAR(10)
);
INSERT INTO CARACTERISTICA_HEADER (cahCodAssunto, cahDenominacao, cahIdManutencao) VALUES
    ('CAGEDRES', 'Causas de Desligamento CAGED', 1),
    ('CATEGTRA', 'Categoria do Trabalhador', 1),
    ('CAUSARES', 'Causas de Rescisão', 1),
    ('ESTADO', 'Estados', 1),
    ('ESTCIVIL', 'Estado Civil', 1),
    ('FGCAURES', 'Causas de Rescisão FGTS', 1),
    ('GRAUINST', 'Grau de Instrução', 1),
    ('HABILID', 'Habilidades', 1),
    ('MAOOBRA', 'Tipos de Mão de Obra', 1),
    ('NACIONAL', 'Nacionalidade', 1),
    ('NIVELCUR', 'Níveis de Curso', 1),
    ('PRAZOSPD', 'Prazos', 1),
    ('RACACOR', 'Raça/Cor', 1),
    ('RACAURES', 'Causas de Rescisão RAIS', 1),
    ('TIPCONTR', 'Tipos de Contrato', 1),
    ('TIPOSAL', 'Tipos de Salário', 1),
    ('TPADCAGE', 'Tipos de Admissão CAGED', 1),
    ('TPADFGTS', 'Tipos de Admissão FGTS', 1),
    ('TPADRAIS', 'Tipos de Admissão RAIS', 1),
    ('TPAFHNET', 'Tipos de Afastamento HomologNet', 1),
    ('TPFORNEC', 'Tipos de Fornecedor', 0),
    ('TPLOGRAD', 'Tipos de Logradouro', 1),
    ('TPRSESOC', 'Motivos de Rescisão eSocial', 1),
    ('VINCRAIS', 'Vínculos RAIS', 1)
ON CONFLICT (cahCodAssunto) DO NOTHING;
