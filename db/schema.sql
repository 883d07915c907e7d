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

-- Estágio: eSocial teaching institutions and integration agents.
CREATE TABLE ESO_INST_ENSINO (
    Codigo          VARCHAR(14) PRIMARY KEY,
    Nome            VARCHAR(100),
    TpLogradouro    VARCHAR(10),
    DescLogradouro  VARCHAR(100),
    NrLogradouro    VARCHAR(10),
    Complemento     VARCHAR(60),
    Bairro          VARCHAR(60),
    Cidade          VARCHAR(60),
    UF              VARCHAR(2),
    CEP             VARCHAR(8),
    CNPJ            VARCHAR(14),
    CodMunicipio    VARCHAR(7)
);
CREATE TABLE ESO_AGENTE_INTEGRACAO (
    Codigo          VARCHAR(14) PRIMARY KEY,
    Nome            VARCHAR(100),
    TpLogradouro    VARCHAR(10),
    DescLogradouro  VARCHAR(100),
    NrLogradouro    VARCHAR(10),
    Complemento     VARCHAR(60),
    Bairro          VARCHAR(60),
    Cidade          VARCHAR(60),
    UF              VARCHAR(2),
    CEP             VARCHAR(8),
    CNPJ            VARCHAR(14),
    CodMunicipio    VARCHAR(7)
);

-- Street types (auxiliary code table).
CREATE TABLE TPLOGRAD (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60),
    cadCodRAIS        VARCHAR(10)
);

-- Collaborators' internship data (read by the Estágio registers' delete checks).
CREATE TABLE PESSOA_FIS_FUNC (
    pffCodPessoa                INTEGER PRIMARY KEY,
    pffESESCodInstEnsino        VARCHAR(14),
    pffESESCodAgenteIntegracao  VARCHAR(14)
);

-- Branch register (Cadastros > Branch).
CREATE TABLE CAD_BRANCH (
    brhCodEmpresa         VARCHAR(10),
    brhCodBranch          SMALLINT,
    brhDescricao          VARCHAR(60),
    brhEndRua             VARCHAR(100),
    brhEndNumero          VARCHAR(10),
    brhEndComplem         VARCHAR(60),
    brhEndBairro          VARCHAR(60),
    brhEndCidade          VARCHAR(60),
    brhEndEstado          VARCHAR(2),
    brhEndCEP             VARCHAR(8),
    brhTelefone           VARCHAR(20),
    brhRamal              VARCHAR(10),
    brhFax                VARCHAR(20),
    brhHabilitado         SMALLINT,
    brhCodTipoLogradouro  VARCHAR(10),
    brhTipoLogradouro     VARCHAR(60),
    PRIMARY KEY (brhCodEmpresa, brhCodBranch)
);

-- Contracts (LP values) and the GPS codes they link to (Cadastros > Contratos).
CREATE TABLE CONTRATO_GPS (
    cttCodEmpresa   VARCHAR(10),
    cttCodContrato  VARCHAR(20),
    cttDenominacao  VARCHAR(60),
    cttHabilitado   SMALLINT,
    cttCodEmpGPS    VARCHAR(10),
    cttCodGPSVinc   INTEGER,
    PRIMARY KEY (cttCodEmpresa, cttCodContrato)
);
CREATE TABLE GPRS (
    grpCodEmpresa   VARCHAR(10),
    grpCodGRPS      INTEGER,
    grpDenominacao  VARCHAR(60),
    PRIMARY KEY (grpCodEmpresa, grpCodGRPS)
);

-- Code mapping De/Para (Cadastros > De/Para): key "TYPE.code" to the destination code.
CREATE TABLE MGA_DEPARA (
    mgaChaveComposta  VARCHAR(80) PRIMARY KEY,
    mgaPara           VARCHAR(20)
);

-- Payment types (auxiliary code table).
CREATE TABLE CODRECEB (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);

-- Hours in which a user may not use the modules (1 = Sunday; 'HH:MM').
CREATE TABLE SEG_RESTRICAO_HORARIO (
    CodUsuario   VARCHAR(30),
    DiaSemana    SMALLINT,
    HoraInicial  VARCHAR(5),
    HoraFinal    VARCHAR(5)
);

-- Customizations of each client in a module (Customização menu).
CREATE TABLE SIS_CUSTOMIZACAO (
    NroModulo  INTEGER,
    CustomID   VARCHAR(10),
    Tag        VARCHAR(20),
    Descricao  VARCHAR(60),
    Programa   VARCHAR(255),
    PRIMARY KEY (NroModulo, CustomID, Tag)
);

-- Special reports of each module (Relatórios > Especiais).
CREATE TABLE SIS_RELATORIO_ESPECIAL (
    NroModulo  INTEGER,
    Descricao  VARCHAR(60),
    Arquivo    VARCHAR(60),
    PRIMARY KEY (NroModulo, Arquivo)
);

-- Chefias (Cadastros > Chefias, Chefias para WEB). The people, filiais, person types and lotações
-- are shared with other registers: created here only when absent, with the columns these jobs use.
CREATE TABLE FILIAL (
    filCodEmpresa         VARCHAR(10),
    filNroFilial          INTEGER,
    filNomeFilial         VARCHAR(60),
    filHabilitado         INTEGER,
    filCGCCompleto        VARCHAR(20),
    filCEINumero          VARCHAR(20),
    filCPFNumero          VARCHAR(20),
    filCAEPFNumero        VARCHAR(20),
    filInscrEstadual      VARCHAR(20),
    filInscrMunicipal     VARCHAR(20),
    filEndRua             VARCHAR(100),
    filEndNumero          VARCHAR(10),
    filEndComplem         VARCHAR(60),
    filEndBairro          VARCHAR(60),
    filEndCidade          VARCHAR(60),
    filEndEstado          VARCHAR(2),
    filEndCEP             VARCHAR(10),
    filTelefone           VARCHAR(20),
    filRamal              VARCHAR(10),
    filFax                VARCHAR(20),
    filCodMunIBGE         VARCHAR(10),
    filRegional           VARCHAR(10),
    filCodTipoLogradouro  VARCHAR(10),
    filTipoLogradouro     VARCHAR(60),
    PRIMARY KEY (filCodEmpresa, filNroFilial)
);
CREATE TABLE TIPO_PESSOA (
    tppCodTipoPessoa  VARCHAR(2) PRIMARY KEY,
    tppDenominacao    VARCHAR(60),
    tppCodAgrupMatr   VARCHAR(10)
);
CREATE TABLE PESSOA_PESS (
    pesCodPessoa   INTEGER PRIMARY KEY,
    pesTipoPessoa  VARCHAR(2)
);
CREATE TABLE MATRICULA_EXTERNA (
    mteCodPessoa       INTEGER PRIMARY KEY,
    mteNroMatrExterno  VARCHAR(20),
    mteNomeExtenso     VARCHAR(100),
    mteCodEmpresa      VARCHAR(10),
    mteNroFilial       INTEGER,
    mteCodAgrupMatr    VARCHAR(10),
    mteUltSituacao     VARCHAR(2),
    mteCandidato       INTEGER DEFAULT 0
);
CREATE TABLE PESSOA_FUNC (
    pfuCodPessoa        INTEGER PRIMARY KEY,
    pfuCodLotacao       VARCHAR(30),
    pfuNroRegistro      VARCHAR(20),
    pfuCodPessoaSuperv  INTEGER,
    pfuCodCentroCusto   VARCHAR(20),
    pfuCodTime          VARCHAR(20),
    pfuIDFuncionario    VARCHAR(20)
);
CREATE TABLE LOTACAO (
    lotCodEmpresa          VARCHAR(10),
    lotCodLotacao          VARCHAR(30),
    lotDenominacao         VARCHAR(60),
    lotHabilitado          INTEGER DEFAULT 0,
    lotNodoPai             VARCHAR(20),
    lotChaveAcesso         VARCHAR(255),
    lotTipoLotacao         SMALLINT,
    lotVincProjeto         SMALLINT,
    lotCodLotacaoReduzido  VARCHAR(20),
    lotCodLotacaoMega      VARCHAR(20),
    lotNroPosSubDv1        SMALLINT,
    lotDenomSubDv1         VARCHAR(30),
    lotNroPosSubDv2        SMALLINT,
    lotDenomSubDv2         VARCHAR(30),
    lotNroPosSubDv3        SMALLINT,
    lotDenomSubDv3         VARCHAR(30),
    lotNroPosSubDv4        SMALLINT,
    lotDenomSubDv4         VARCHAR(30),
    lotNroPosSubDv5        SMALLINT,
    lotDenomSubDv5         VARCHAR(30),
    lotNroPosSubDv6        SMALLINT,
    lotDenomSubDv6         VARCHAR(30),
    lotNroPosSubDv7        SMALLINT,
    lotDenomSubDv7         VARCHAR(30),
    lotNroPosSubDv8        SMALLINT,
    lotDenomSubDv8         VARCHAR(30),
    lotNroPosSubDv9        SMALLINT,
    lotDenomSubDv9         VARCHAR(30),
    lotNroPosSubDv10       SMALLINT,
    lotDenomSubDv10        VARCHAR(30),
    PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);
-- The chiefs of each lotação (grade and status T titular / I interino kept for CST0042).
CREATE TABLE LOTACAO_RESPONSAVEL (
    ltrCodPessoa     INTEGER,
    ltrCodEmpresa    VARCHAR(10),
    ltrNroFilial     INTEGER,
    ltrCodLotacao    VARCHAR(30),
    ltrGrauChefia    VARCHAR(10),
    ltrStatusChefia  VARCHAR(1),
    PRIMARY KEY (ltrCodPessoa, ltrCodEmpresa, ltrNroFilial, ltrCodLotacao)
);
-- Grades of chief (auxiliary code table: code and name).
CREATE TABLE GRCHEFIA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);
-- The hierarchical structure: one row per collaborator, his chain of supervisors in 20 slots of 12 digits.
CREATE TABLE ESTRUTURA_CHEFIAS (
    echCodPessoa         INTEGER PRIMARY KEY,
    echCodEmpresa        VARCHAR(10),
    echNroFilial         INTEGER,
    echCodEmpLotac       VARCHAR(10),
    echCodLotacao        VARCHAR(30),
    echNivelChefia       INTEGER,
    echEstrutEspecifica  VARCHAR(240),
    echEstrutNavegacao   VARCHAR(240),
    echCodGPS            INTEGER,
    echGestor            INTEGER
);
-- The supervisors of each collaborator over time.
CREATE TABLE HIST_CHEFIAS (
    hchCodPessoa         INTEGER,
    hchDataAlteracao     DATE,
    hchCodPessoaSuperv   INTEGER,
    hchCodEmpresaSuperv  VARCHAR(10),
    hchNroFilialSuperv   INTEGER,
    PRIMARY KEY (hchCodPessoa, hchDataAlteracao, hchCodPessoaSuperv)
);
-- The chief tree of the web portal (columns in this order: the tree is regenerated with positional INSERTs).
CREATE TABLE WEB_CHEFIA (
    Nivel           INTEGER,
    CodChefe        INTEGER,
    CodSubordinado  INTEGER,
    CodEmpresa      VARCHAR(10),
    PRIMARY KEY (Nivel, CodChefe, CodSubordinado)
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
CREATE TABLE CONTA_CONTABIL (
    ccoCodEmpresa           VARCHAR(10),
    ccoCodPlanoContas       VARCHAR(30),
    ccoCaracOrgCentroCusto  VARCHAR(20)
);
CREATE TABLE MAPA_CUSTO (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20),
    mapParticipacao    NUMERIC(7,2),
    mapReserva         VARCHAR(40),
    PRIMARY KEY (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto)
);
CREATE TABLE MOVIMENTO (
    movCodCentroCusto  VARCHAR(20),
    movCodLotacao      VARCHAR(20)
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
CREATE TABLE ESTRUTURA_LOTACAO (
    eslNroSeql      SMALLINT PRIMARY KEY,
    eslPosInic      SMALLINT,
    eslQtdePos      SMALLINT,
    eslDenominacao  VARCHAR(60)
);

-- Lotações and Áreas da Empresa (Cadastros > Lotações, Cadastros > Áreas da Empresa).
SET client_min_messages = warning;
-- Tables that other registers share are made only where missing, with the columns these jobs use.
-- The levels of the lotação code (general library and the "Estrutura do Código" tab).
-- The lotações of each company, their tree (parent node, access key) and the names of the levels above each.
-- What uses a lotação (a lotação in use is not deleted).
CREATE TABLE SAU_CIPA (
    cipCodLotacao  VARCHAR(20)
);
CREATE TABLE CES_QL_EXISTENTE (
    CodLotacao  VARCHAR(20)
);
CREATE TABLE CES_QL_PLANEJADO (
    CodLotacao  VARCHAR(20)
);
CREATE TABLE RATEIO_LOTAC (
    rtlCodLotacao  VARCHAR(20)
);
CREATE TABLE HIST_LOTACAO (
    hltCodLotacao  VARCHAR(20)
);
CREATE TABLE FICHAFINANC_HEADER (
    fihCodLotacao  VARCHAR(20)
);
-- Cost centres and the lotação's share in each (plain and alternative).
CREATE TABLE MAPA_CUSTOALT (
    mapCodEmpresa      VARCHAR(10),
    mapCodLotacao      VARCHAR(20),
    mapCodCentroCusto  VARCHAR(20),
    mapParticipacao    NUMERIC(7,2),
    mapReserva         VARCHAR(40),
    PRIMARY KEY (mapCodEmpresa, mapCodLotacao, mapCodCentroCusto)
);
-- Labour types (auxiliary code table) and the lotação's.
CREATE TABLE MAOOBRA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);
CREATE TABLE LOTACAO_MDO (
    lmoCodEmpresa  VARCHAR(10),
    lmoCodLotacao  VARCHAR(20),
    lmoCodMaoObra  VARCHAR(10),
    PRIMARY KEY (lmoCodEmpresa, lmoCodLotacao, lmoCodMaoObra)
);
-- Project teams and the lotação's.
CREATE TABLE LOTACAO_TIME (
    ltmCodEmpresa  VARCHAR(10),
    ltmCodLotacao  VARCHAR(20),
    ltmCodTime     VARCHAR(10),
    PRIMARY KEY (ltmCodEmpresa, ltmCodLotacao, ltmCodTime)
);
-- Goals of a lotação for the portal (CST0086).
CREATE TABLE WEB_LOTACAO_META (
    CodEmpresa  VARCHAR(10),
    CodLotacao  VARCHAR(20),
    Meta1       VARCHAR(250),
    Meta2       VARCHAR(250),
    Meta3       VARCHAR(250),
    Meta4       VARCHAR(250),
    PRIMARY KEY (CodEmpresa, CodLotacao)
);
-- Areas of the company and the lotações linked to each.
CREATE TABLE CAD_AREA (
    CodArea      VARCHAR(10) PRIMARY KEY,
    Denominacao  VARCHAR(30)
);
CREATE TABLE CAD_AREA_LOTACAO (
    CodEmpresa  VARCHAR(10),
    CodArea     VARCHAR(10),
    CodLotacao  VARCHAR(20),
    PRIMARY KEY (CodEmpresa, CodLotacao)
);
-- Occupational-health registers kept per lotação (copied to a new lotação from its twin).
CREATE TABLE SAU_LOT_CRG_EXAME (
    lceCodEmpresa   VARCHAR(10),
    lceCodLotacao   VARCHAR(20),
    lceCodCargo     VARCHAR(10),
    lceCodEmpExMed  VARCHAR(10),
    lceCodExame     VARCHAR(10),
    PRIMARY KEY (lceCodEmpresa, lceCodLotacao, lceCodCargo, lceCodEmpExMed, lceCodExame)
);
CREATE TABLE SAU_LOT_CRG_EXAME_PER (
    lcpCodEmpresa     VARCHAR(10),
    lcpCodLotacao     VARCHAR(20),
    lcpCodCargo       VARCHAR(10),
    lcpCodExame       VARCHAR(10),
    lcpPeriodicidade  INTEGER,
    PRIMARY KEY (lcpCodEmpresa, lcpCodLotacao, lcpCodCargo, lcpCodExame)
);
CREATE TABLE SAU_MAPA_RISCO (
    mprCodEmpresa    VARCHAR(10),
    mprCodLotacao    VARCHAR(20),
    mprDataRegistro  DATE,
    mprCodEmpExMed   VARCHAR(10),
    mprCodRisco      VARCHAR(10),
    mprDescricao     VARCHAR(100),
    PRIMARY KEY (mprCodEmpresa, mprCodLotacao, mprDataRegistro, mprCodEmpExMed, mprCodRisco)
);
CREATE TABLE SAU_MAPA_RISCO_EQP (
    mreCodEmpresa      VARCHAR(10),
    mreCodLotacao      VARCHAR(20),
    mreDataRegistro    DATE,
    mreCodEquipamento  VARCHAR(10),
    PRIMARY KEY (mreCodEmpresa, mreCodLotacao, mreDataRegistro, mreCodEquipamento)
);
CREATE TABLE SAU_LOTACAO_LOCAL (
    sllCodEmpresa  VARCHAR(10),
    sllCodLotacao  VARCHAR(20),
    sllCodLocal    VARCHAR(10),
    PRIMARY KEY (sllCodEmpresa, sllCodLotacao, sllCodLocal)
);

-- Sindicatos (Cadastros > Sindicatos): the unions, their parameters and the days left out of their
-- collective vacations.
CREATE TABLE SINDICATO (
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
CREATE TABLE SINDICATO_PARAM_GERAIS (
    spgCodSindicato  VARCHAR(3),
    spgCodParam      INTEGER,
    spgDescricao     VARCHAR(60),
    spgParametro     VARCHAR(80),
    PRIMARY KEY (spgCodSindicato, spgCodParam)
);
CREATE TABLE SINDICATO_DIAS_EXCL_FCOLET (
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
CREATE TABLE BANCO_AGENCIA (
    bcoCodBancoAgencia   VARCHAR(10) PRIMARY KEY,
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
CREATE TABLE CARACTERISTICA_HEADER (
    cahCodAssunto    VARCHAR(8) PRIMARY KEY,
    cahDenominacao   VARCHAR(60),
    cahIdManutencao  INTEGER,
    cahReserva       VARCHAR(40)
);
CREATE TABLE CARACTERISTICA_DETALHE (
    cadCodAssunto     VARCHAR(8),
    cadCodDetAssunto  VARCHAR(10),
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE NIVELCUR (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE FGCAURES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE CAGEDRES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE TPFORNEC (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250)
);
CREATE TABLE ESTCIVIL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE NACIONAL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE CATEGTRA (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE RACACOR (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE RACAURES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE VINCRAIS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10)
);
CREATE TABLE GRAUINST (
    cadCodDetAssunto    VARCHAR(10) PRIMARY KEY,
    cadDenominacao      VARCHAR(250),
    cadCodRAIS          VARCHAR(10),
    cadGrauInstESocial  VARCHAR(10)
);
CREATE TABLE HABILID (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodNivel       VARCHAR(10)
);
CREATE TABLE CAUSARES (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE TPADCAGE (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE TPADFGTS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE TPADRAIS (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadCodRAIS        VARCHAR(10),
    cadCodRsFGTS      VARCHAR(10),
    cadCodRsRAIS      VARCHAR(10),
    cadCodRsCAGED     VARCHAR(10)
);
CREATE TABLE TIPCONTR (
    cadCodDetAssunto        VARCHAR(10) PRIMARY KEY,
    cadDenominacao          VARCHAR(250),
    cadCodTipoContrTRCT     VARCHAR(10),
    cadCodTipoContrEsocial  VARCHAR(10)
);
CREATE TABLE PRAZOSPD (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(250),
    cadPrazo          VARCHAR(10)
);
CREATE TABLE TPAFHNET (
    cadCodDetAssunto        VARCHAR(10) PRIMARY KEY,
    cadDenominacao          VARCHAR(250),
    cadCodCausaRescHumanus  VARCHAR(10)
);
CREATE TABLE TPRSESOC (
    cadCodDetAssunto          VARCHAR(10) PRIMARY KEY,
    cadDenominacao            VARCHAR(250),
    cadCodCausaRescHumanusES  VARCHAR(10)
);
CREATE TABLE TIPOSAL (
    cadCodDetAssunto   VARCHAR(10) PRIMARY KEY,
    cadDenominacao     VARCHAR(250),
    cadTipoSalHmlg     VARCHAR(10),
    cadTipoSalESocial  VARCHAR(10)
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

-- Street types (auxiliary code table).

-- Lotações and Áreas da Empresa (Cadastros > Lotações, Cadastros > Áreas da Empresa).
SET client_min_messages = warning;
-- Tables that other registers share are made only where missing, with the columns these jobs use.
-- The levels of the lotação code (general library and the "Estrutura do Código" tab).
-- The lotações of each company, their tree (parent node, access key) and the names of the levels above each.
-- What uses a lotação (a lotação in use is not deleted).
-- Cost centres and the lotação's share in each (plain and alternative).
-- Labour types (auxiliary code table) and the lotação's.
-- Project teams and the lotação's.
-- Goals of a lotação for the portal (CST0086).
-- Areas of the company and the lotações linked to each.
-- Occupational-health registers kept per lotação (copied to a new lotação from its twin).
-- Disciplinas (custom CST0047): disciplines and the lotações linked to each (one discipline per
-- lotação); the delete check reads PESSOA_FUNC.pfuIDFuncionario.
CREATE TABLE CST_DISCIPLINA (
    cadCodDetAssunto  VARCHAR(17) PRIMARY KEY,
    cadDenominacao    VARCHAR(70)
);
CREATE TABLE CST_DISCIPLINA_X_LOTACAO (
    CodEmpresaLotacao  VARCHAR(10),
    CodLotacao         VARCHAR(20),
    cadCodDetAssunto   VARCHAR(17),
    PRIMARY KEY (CodEmpresaLotacao, CodLotacao)
);
-- C.Custo x Sindicato x Mão de Obra (custom CST0083): the union and labour type of each lotação;
-- the menu opens it once service 620 of system 7770 has a run recorded in SIS_CONTROLE_SERVICO.
CREATE TABLE LOTACAO_X_SINDICATO_X_MO (
    CodEmpresaLotacao  VARCHAR(10),
    CodLotacao         VARCHAR(20),
    CodSindicato       VARCHAR(10),
    CodMO              VARCHAR(10),
    PRIMARY KEY (CodEmpresaLotacao, CodLotacao, CodSindicato, CodMO)
);
CREATE TABLE SIS_CONTROLE_SERVICO (
    CodSistema    VARCHAR(10),
    NroServico    INTEGER,
    DataExecucao  TIMESTAMP
);

-- Níveis de Aprovação (Portal) (Cadastros > Níveis de Aprovação): the approval levels of each portal routine
-- (per level SNn 0 immediate supervisor, 1 upper chief level - CodPessoan holds how many levels up -,
-- 2 the collaborator CodPessoan; Habilitado 0 active, 1 deactivated).
CREATE TABLE WEB_APROVACAO (
    Rotina         INTEGER PRIMARY KEY,
    Niveis         INTEGER,
    CodPessoa1     INTEGER,
    SN1            INTEGER,
    CodPessoa2     INTEGER,
    SN2            INTEGER,
    CodPessoa3     INTEGER,
    SN3            INTEGER,
    CodPessoa4     INTEGER,
    SN4            INTEGER,
    CodPessoa5     INTEGER,
    SN5            INTEGER,
    CodPessoa6     INTEGER,
    SN6            INTEGER,
    CodPessoa7     INTEGER,
    SN7            INTEGER,
    CodPessoa8     INTEGER,
    SN8            INTEGER,
    CodPessoa9     INTEGER,
    SN9            INTEGER,
    CodPessoa10    INTEGER,
    SN10           INTEGER,
    CodPessoaResp  INTEGER,
    Habilitado     INTEGER
);
-- The approvals of each portal request, one row per level; DataAprov NULL is a pending approval.
CREATE TABLE WEB_APROVACAO_STATUS (
    Rotina                INTEGER,
    Nivel                 INTEGER,
    DataEnvio             DATE,
    CodPessoaAprov        INTEGER,
    DataAprov             DATE,
    Notificacao           INTEGER,
    CodPessoaRequis       INTEGER,
    CodPessoaRequisitado  INTEGER,
    NroReq                INTEGER
);
-- The portal's request tables, by the key column whose requests lose their pendencies (Inconsistências).
CREATE TABLE WEB_PESSOA_DADO (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_PESSOA_ENDERECO (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_PESSOA_FOTO1 (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CRL_CURSO (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CRL_FORMACAO_ESCOLAR (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CRL_EXPERIENCIA (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CST_CRL_HIST_PROFISSIONAL (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CST_DIVULGACOES_TEC (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CRL_OUTRA_EXPERIENCIA (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CST_IDIOMAS (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_PROGRAMACAO_FERIAS (
    prfCodPessoa  INTEGER
);
CREATE TABLE WEB_CES_QL_REQUISICAO_PESSOAL (
    CodRequisitante  INTEGER
);
CREATE TABLE WEB_PES_SOLICITACAO_MOVIMENTO (
    CodSolicitante  INTEGER
);
CREATE TABLE WEB_REM_SOLICITACAO_RESCISAO (
    CodSolicitante  INTEGER
);
CREATE TABLE WEB_CES_QL_VAGA (
    CodRequisitante  INTEGER
);
CREATE TABLE WEB_SOLIC_ALTERACAO_SALARIO (
    sasCodRequisitante  INTEGER
);
CREATE TABLE WEB_SOLIC_ALTERACAO_HORARIO (
    sahCodPes  INTEGER
);
CREATE TABLE WEB_ADC_COMPETENCIA_ITEM (
    CodRequisitante  INTEGER
);
CREATE TABLE WEB_REM_SOLICITACAO_ADTO13 (
    CodSolicitante  INTEGER
);
CREATE TABLE WEB_SOLICITACAO_DEPEND (
    CodSolicitante  INTEGER
);
CREATE TABLE WEB_SOLICITACAO_BENEF (
    CodSolicitante  INTEGER
);
CREATE TABLE WEB_PESSOA_ESTCIVIL (
    CodPessoa  INTEGER
);
CREATE TABLE WEB_CPA_IMAGEM_PONTO (
    CodPessoa  INTEGER
);
-- Training requests' history (the people picked, comma-separated codes) and its per-station copy by person
-- that the history report of routine 22 reads.
CREATE TABLE HIST_WEB_TRN_SOLIC_TREIN (
    CodEmpresa      VARCHAR(10),
    NroSolic        INTEGER,
    CodPessoasSel1  VARCHAR(500),
    CodPessoasSel2  VARCHAR(500),
    CodPessoasSel3  VARCHAR(500),
    CodPessoasSel4  VARCHAR(500)
);
CREATE TABLE TEMP_HIST_WEB_TRN_SOLIC_TREIN (
    CodEmpresa  VARCHAR(10),
    NroSolic    INTEGER,
    NroEstacao  INTEGER,
    CodPessoa   INTEGER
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

-- Parâmetros (Globais, Empresa, Filial): the parameters of each level, by number. The branches
-- the Filial level picks from are in FILIAL; the global parameter 2 picks from INDIC_ECONOMICO.
CREATE TABLE PARAMETRO_GLOBAL (
    parGloNroSequencial  INTEGER PRIMARY KEY,
    parGloNomeParametro  VARCHAR(70),
    parGloConteudoParam  VARCHAR(255)
);
CREATE TABLE PARAMETRO_EMPRESA (
    parEmpCodEmpresa     VARCHAR(10),
    parEmpNroSequencial  INTEGER,
    parEmpNomeParametro  VARCHAR(70),
    parEmpConteudoParam  VARCHAR(255),
    PRIMARY KEY (parEmpCodEmpresa, parEmpNroSequencial)
);
CREATE TABLE PARAMETRO_FILIAL (
    parFilCodEmpresa     VARCHAR(10),
    parFilNroFilial      INTEGER,
    parFilNroSequencial  INTEGER,
    parFilNomeParametro  VARCHAR(70),
    parFilConteudoParam  VARCHAR(255),
    PRIMARY KEY (parFilCodEmpresa, parFilNroFilial, parFilNroSequencial)
);

-- Empresas (Cadastros > Empresas > Filiais > Calendário): the address columns of the branch register
-- (FILIAL, created above with its key, name and disabled flag), its regions (auxiliary code table) and
-- each branch's marked days (2 feriado, 3 ponto facultativo).
CREATE TABLE REGIONAL (
    cadCodDetAssunto  VARCHAR(10) PRIMARY KEY,
    cadDenominacao    VARCHAR(60)
);
CREATE TABLE FILIAL_CALENDARIO (
    fcaCodEmpresa      VARCHAR(10),
    fcaNroFilial       INTEGER,
    fcaData            DATE,
    fcaTipoOcorrencia  INTEGER,
    PRIMARY KEY (fcaCodEmpresa, fcaNroFilial, fcaData)
);

-- Bank agencies and company cash accounts, bank groups and the agency-group links (Cadastros > Bancos).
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
-- Benefits and transport lines, as far as the supplier delete check reads them.
CREATE TABLE BENEFICIO (
    bnfCodEmpresa    VARCHAR(10),
    bnfCodPrestador  VARCHAR(20)
);
CREATE TABLE LINHA (
    linCodPrestador  VARCHAR(20)
);
