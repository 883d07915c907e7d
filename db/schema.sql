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

-- User reports and documents (Cadastros > Relatórios e Documentos de Usuário).
CREATE TABLE RELDOC_HEADER (
    rlhCodIdent     VARCHAR(10) PRIMARY KEY,
    rlhDenominacao  VARCHAR(60),
    rlhReserva      VARCHAR(40)
);
CREATE TABLE RELDOC_DETAL (
    rldCodIdent     VARCHAR(10),
    rldCodDetal     VARCHAR(10),
    rldDenominacao  VARCHAR(60),
    rldNomeExt      VARCHAR(255),
    rldNroTabelas   INTEGER,
    rldEscopo       INTEGER,
    rldNroModulo    INTEGER,
    rldNivelAcesso  INTEGER,
    rldIdDono       VARCHAR(30),
    PRIMARY KEY (rldCodIdent, rldCodDetal)
);

-- Collaborator documents (Cadastros > Estrutura dos Documentos do Colaborador): file types, groups and
-- the documents of each group.
CREATE TABLE DOCUMENTO_PARAMETRO (
    TipoArquivo           VARCHAR(10) PRIMARY KEY,
    Denominacao           VARCHAR(70),
    ProgramaVisualizador  VARCHAR(255)
);
CREATE TABLE DOCUMENTO_GRUPO (
    CodGrupo     VARCHAR(10) PRIMARY KEY,
    Denominacao  VARCHAR(70)
);
CREATE TABLE DOCUMENTO_DETALHE (
    CodGrupo          VARCHAR(10),
    CodDocumento      VARCHAR(10),
    Denominacao       VARCHAR(70),
    CodIdentificacao  VARCHAR(30),
    NomeExt           VARCHAR(255),
    PRIMARY KEY (CodGrupo, CodDocumento)
);

-- Mail servers, corporate e-mail accounts, e-mail signatures and e-mail templates (Cadastros > Servidores,
-- E-mails Corporativos, Cadastro de E-mails).
CREATE TABLE EML_SERVIDOR (
    CodServidor  VARCHAR(20) PRIMARY KEY,
    CodEmpresa   VARCHAR(10),
    Descricao    VARCHAR(70),
    SMTP         VARCHAR(70),
    Porta        INTEGER,
    SSL          INTEGER,
    Abrangencia  INTEGER,
    Habilitado   INTEGER
);
CREATE TABLE EML_EMAIL_CORPORATIVO (
    CodEmailCorp      VARCHAR(10) PRIMARY KEY,
    Descricao         VARCHAR(70),
    EmailCorporativo  VARCHAR(250),
    SenhaEmail        VARCHAR(70)
);
CREATE TABLE EML_EMAIL_ASSINATURA (
    Id              INTEGER PRIMARY KEY,
    Descricao       VARCHAR(70),
    Imagem          BYTEA,
    LinkHrefImagem  VARCHAR(100)
);
CREATE TABLE EML_CADASTRO_EMAIL (
    CodTipoEmail   INTEGER PRIMARY KEY,
    Descricao      VARCHAR(70),
    TipoEmail      INTEGER,
    CodEmailCorp   VARCHAR(10),
    CodAssinatura  INTEGER,
    Habilitado     INTEGER,
    Automatico     INTEGER,
    AnexoEmail     VARCHAR(250),
    TextoEmail1    VARCHAR(245),
    TextoEmail2    VARCHAR(245),
    TextoEmail3    VARCHAR(245),
    TextoEmail4    VARCHAR(245),
    TextoEmail5    VARCHAR(245),
    TextoEmail6    VARCHAR(245),
    TextoEmail7    VARCHAR(245),
    TextoEmail8    VARCHAR(245),
    TextoEmail9    VARCHAR(245),
    TextoEmail10   VARCHAR(245)
);
