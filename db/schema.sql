-- Schema of the HR database read and written by Indicadores (MariaDB 10.11, lower_case_table_names=1).
-- Tables and columns are exactly those named by the program's SQL, Crystal selection formulas and data objects.

-- Program objects: o76VersaoPrograma (program versions), o77Concorrencia (stations logged in)
CREATE TABLE SIS_VERSAO_PROGRAMA (
  vpgNomePrograma VARCHAR(8) NOT NULL,
  vpgVersao VARCHAR(20),
  vpgTamanho INT,
  vpgDataHora VARCHAR(20),
  PRIMARY KEY (vpgNomePrograma)
);

CREATE TABLE SIS_CTRL_ACESSO (
  NroEstacao SMALLINT NOT NULL,
  Controle VARCHAR(14),
  StatusConexao SMALLINT,
  PRIMARY KEY (NroEstacao)
);

-- People and enrolment, shared by every screen and report
CREATE TABLE MATRICULA_EXTERNA (
  mteCodEmpresa VARCHAR(3) NOT NULL,
  mteCodPessoa INT NOT NULL,
  mteNroFilial SMALLINT,
  mteNroMatrExterno INT,
  mteCandidato SMALLINT,
  mteUltSituacao VARCHAR(2),
  PRIMARY KEY (mteCodEmpresa, mteCodPessoa)
);

CREATE TABLE PESSOA_PESS (
  pesCodPessoa INT NOT NULL,
  pesTipoPessoa VARCHAR(2),
  pesNomeExtenso VARCHAR(100),
  pesNroFilial SMALLINT,
  pesMatrExterna INT,
  pesCidade VARCHAR(50),
  PRIMARY KEY (pesCodPessoa)
);

CREATE TABLE PESSOA_FUNC (
  pfuCodPessoa INT NOT NULL,
  pfuCodLotacao VARCHAR(17),
  pfuCodGRPS SMALLINT,
  pfuDtInicioContrato DATETIME,
  PRIMARY KEY (pfuCodPessoa)
);

CREATE TABLE PESSOA_FIS_FUNC (
  pffCodPessoa INT NOT NULL,
  pffDtRescisao DATETIME,
  pffCodMotivoSaida VARCHAR(5),
  pffCausaResc VARCHAR(5),
  pffCAGEDCausaResc VARCHAR(2),
  pffCAGEDTpAdmissao VARCHAR(2),
  pffCodCargo VARCHAR(8),
  pffDtNascimento DATETIME,
  pffSalario DECIMAL(15,2),
  PRIMARY KEY (pffCodPessoa)
);

CREATE TABLE PESSOA_FISICA (
  pfiCodPessoa INT NOT NULL,
  pfiPISNumeroDigito VARCHAR(11),
  pfiGrauInstrucao VARCHAR(5),
  PRIMARY KEY (pfiCodPessoa)
);

CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa VARCHAR(2) NOT NULL,
  tppDenominacao VARCHAR(50),
  tppTipoFisJur SMALLINT,
  tppPesFisCadastro SMALLINT,
  PRIMARY KEY (tppCodTipoPessoa)
);

-- Company structure and pick lists: companies, branches, lotações, lotação structure, GPS, physical areas
CREATE TABLE EMPRESA (
  empCodEmpresa VARCHAR(3) NOT NULL,
  empRazaoSocial VARCHAR(100),
  PRIMARY KEY (empCodEmpresa)
);

CREATE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpresa VARCHAR(3) NOT NULL,
  dcrCodEmpCargo VARCHAR(3),
  PRIMARY KEY (dcrCodEmpresa)
);

CREATE TABLE FILIAL (
  filCodEmpresa VARCHAR(3) NOT NULL,
  filNroFilial SMALLINT NOT NULL,
  filNomeFilial VARCHAR(50),
  filHabilitado SMALLINT,
  PRIMARY KEY (filCodEmpresa, filNroFilial)
);

CREATE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(3) NOT NULL,
  lotCodLotacao VARCHAR(17) NOT NULL,
  lotDenominacao VARCHAR(50),
  lotHabilitado SMALLINT,
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);

CREATE TABLE ESTRUTURA_LOTACAO (
  eslLotacaoNroSeql SMALLINT NOT NULL,
  eslLotacaoDenominacao VARCHAR(50),
  eslLotacaoNroPosicoes SMALLINT,
  PRIMARY KEY (eslLotacaoNroSeql)
);

CREATE TABLE GPRS (
  grpCodEmpresa VARCHAR(3) NOT NULL,
  grpCodGRPS SMALLINT NOT NULL,
  grpDenominacao VARCHAR(50),
  grpHabilitado SMALLINT,
  PRIMARY KEY (grpCodEmpresa, grpCodGRPS)
);

CREATE TABLE CAD_AREA (
  CodEmpresa VARCHAR(3) NOT NULL,
  CodArea VARCHAR(17) NOT NULL,
  Denominacao VARCHAR(50),
  PRIMARY KEY (CodEmpresa, CodArea)
);

CREATE TABLE CAD_AREA_LOTACAO (
  CodLotacao VARCHAR(17),
  CodArea VARCHAR(17)
);

-- f76GrafAfastamento (leaves chart); RGL_GRAF_AFASTAMENTO also takes f77GrafRescisao and f77GrafTipoRecrutamento rows
CREATE TABLE HIST_AFASTAMENTO (
  hafCodPessoa INT,
  hafTipoAfastamento VARCHAR(2),
  hafDataInicioAfast DATETIME,
  hafDataRetorno DATETIME
);

CREATE TABLE TIPO_AFASTAMENTO (
  tafTipoAfastamento VARCHAR(2) NOT NULL,
  tafDenominacao VARCHAR(50),
  PRIMARY KEY (tafTipoAfastamento)
);

CREATE TABLE RGL_GRAF_AFASTAMENTO (
  NroEstacao SMALLINT,
  CodEmpresa VARCHAR(3),
  CodRelatorio VARCHAR(8),
  TipoRelatorio SMALLINT,
  TipoQuebraRelatorio SMALLINT,
  TipoQuebraLotacao SMALLINT,
  NroFilial SMALLINT,
  CodLotacao VARCHAR(17),
  CodGPS SMALLINT,
  CodArea VARCHAR(17),
  CodPessoa INT,
  TipoAfastamento VARCHAR(5),
  DenominacaoAfastamento VARCHAR(50),
  Competencia INT,
  Valor DECIMAL(15,2),
  SomaValor SMALLINT
);

-- f76GrafMovimento (headcount movement chart and its occurrence report)
CREATE TABLE HIST_MOVIMENTACAO (
  hmvCodPessoa INT,
  hmvCodEmpresa VARCHAR(3),
  hmvNroFilial SMALLINT,
  hmvNroMatrExterno INT,
  hmvDataMovimentacao DATETIME,
  hmvTipoMovimentacao VARCHAR(2),
  hmvCodMovimCAGED VARCHAR(2),
  hmvCodLotacao VARCHAR(17)
);

CREATE TABLE RGL_GRAF_MOV_TRAB (
  CodEmpresa VARCHAR(3) NOT NULL,
  NroEstacao SMALLINT NOT NULL,
  CodPessoa INT NOT NULL,
  NroFilial SMALLINT NOT NULL,
  NomeColab VARCHAR(100),
  CodLotacao VARCHAR(17),
  PRIMARY KEY (CodEmpresa, NroEstacao, CodPessoa, NroFilial)
);

CREATE TABLE RGL_GRAF_MOVIMENTO (
  NroEstacao SMALLINT,
  CodEmpresa VARCHAR(3),
  CodRelatorio VARCHAR(8),
  TipoRelatorio SMALLINT,
  TipoQuebraRelatorio SMALLINT,
  TipoQuebraLotacao SMALLINT,
  NroFilial SMALLINT,
  CodLotacao VARCHAR(17),
  CodGPS SMALLINT,
  CodArea VARCHAR(17),
  CodPessoa INT,
  Competencia INT,
  CodQuebra SMALLINT,
  DenomQuebra VARCHAR(80),
  ValorInteiro INT
);

CREATE TABLE RGL_GRAF_MOV_OCORR (
  CodEmpresa VARCHAR(3) NOT NULL,
  NroEstacao SMALLINT NOT NULL,
  NroSeql INT NOT NULL,
  FaseProc SMALLINT,
  NroFilial SMALLINT,
  CodTipoPessoa VARCHAR(2),
  CodPessoa INT,
  Ocorrencia VARCHAR(100),
  NroFilialAtu SMALLINT,
  NroMatrExterno INT,
  PRIMARY KEY (CodEmpresa, NroEstacao, NroSeql)
);

-- f77GrafAbsenteismo (absenteeism chart from the payroll records)
CREATE TABLE TIPOFOLHA (
  tflCodEmpresa VARCHAR(3) NOT NULL,
  tflCodFolha VARCHAR(4) NOT NULL,
  tflDenominRotina VARCHAR(50),
  PRIMARY KEY (tflCodEmpresa, tflCodFolha)
);

CREATE TABLE FICHAFINANC_HEADER (
  fihCodEmpresa VARCHAR(3),
  fihCodPessoa INT NOT NULL,
  fihDataCompet INT NOT NULL,
  fihTipoFolha VARCHAR(4) NOT NULL,
  fihTipoFolhaSecund VARCHAR(4) NOT NULL,
  fihDtInicVigencia DATETIME NOT NULL,
  fihDtFimVigencia DATETIME,
  fihCaracFolha SMALLINT NOT NULL,
  fihNroFilial SMALLINT,
  fihCodLotacao VARCHAR(17),
  fihCodGRPS SMALLINT,
  PRIMARY KEY (fihCodPessoa, fihDataCompet, fihTipoFolha, fihTipoFolhaSecund, fihDtInicVigencia, fihCaracFolha)
);

CREATE TABLE FICHAFINANC_DETALHE (
  finCodPessoa INT,
  finDataCompet INT,
  finTipoFolha VARCHAR(4),
  finTipoFolhaSecund VARCHAR(4),
  finDtInicVigencia DATETIME,
  finCaracFolha SMALLINT,
  finCodigoRubrica VARCHAR(6),
  finValorReferencia DECIMAL(15,2),
  finValorMonetario DECIMAL(15,2)
);

CREATE TABLE GRUPO (
  grpCodEmpresa VARCHAR(3) NOT NULL,
  grpCodGrupo SMALLINT NOT NULL,
  grpDenominacao VARCHAR(50),
  PRIMARY KEY (grpCodEmpresa, grpCodGrupo)
);

CREATE TABLE GRUPAMENTO (
  gsgCodEmpresa VARCHAR(3) NOT NULL,
  gsgCodGrupo SMALLINT NOT NULL,
  gsgCodSubGrupo SMALLINT NOT NULL,
  gsgCodGrupamento VARCHAR(1),
  gsgDenomGrupamento VARCHAR(50),
  PRIMARY KEY (gsgCodEmpresa, gsgCodGrupo, gsgCodSubGrupo)
);

CREATE TABLE GRUPAMENTO_RUBRICA (
  grrCodEmpresa VARCHAR(3) NOT NULL,
  grrCodGrupo SMALLINT NOT NULL,
  grrCodSubGrupo SMALLINT NOT NULL,
  grrCodigoRubrica VARCHAR(6) NOT NULL,
  grrFatorMultipl DECIMAL(15,4),
  grrFatorDivisao DECIMAL(15,4),
  PRIMARY KEY (grrCodEmpresa, grrCodGrupo, grrCodSubGrupo, grrCodigoRubrica)
);

CREATE TABLE GRAF_FINANCEIRO (
  NroEstacao SMALLINT,
  CodEmpresa VARCHAR(3),
  CodRelatorio VARCHAR(8),
  TipoRelatorio SMALLINT,
  TipoQuebraRelatorio SMALLINT,
  TipoQuebraLotacao SMALLINT,
  NroFilial SMALLINT,
  CodLotacao VARCHAR(17),
  CodGPS SMALLINT,
  CodArea VARCHAR(17),
  CodPessoa INT,
  Competencia INT,
  CodQuebra SMALLINT,
  DenomQuebra VARCHAR(80),
  ValorFinanc DECIMAL(15,2),
  ValorInteiro DECIMAL(15,2)
);

-- f77GrafRescisao (terminations chart): departure reasons and rescission causes
CREATE TABLE MOTVOSAI (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CAUSARES (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

-- f77GrafTipoRecrutamento (recruitment sources chart): sources, jobs, candidate record (oPessCandidato)
CREATE TABLE FONTEREC (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE CES_CARGO (
  CodEmpresa VARCHAR(3) NOT NULL,
  CodCargo VARCHAR(8) NOT NULL,
  Denominacao VARCHAR(50),
  Habilitado SMALLINT,
  PRIMARY KEY (CodEmpresa, CodCargo)
);

CREATE TABLE PESSOA_CANDIDATO (
  pcaCodPessoa INT NOT NULL,
  pcaCodCargoPretend VARCHAR(8),
  pcaCodCargoAltern VARCHAR(8),
  pcaRemMinPretend DECIMAL(15,2),
  pcaRemMaxPretend DECIMAL(15,2),
  pcaEmpregado SMALLINT,
  pcaDispViagem SMALLINT,
  pcaTransfCidade SMALLINT,
  pcaTransfEstado SMALLINT,
  pcaTransfPais SMALLINT,
  pcaDtRegistro DATETIME,
  pcaRecomendPor VARCHAR(50),
  pcaNroVaga VARCHAR(10),
  pcaObservacao VARCHAR(255),
  pcaReserva VARCHAR(50),
  pcaManterNoCadastro SMALLINT,
  pcaVeiculoProprio SMALLINT,
  pcaFonteRecrutamento VARCHAR(5),
  pcaNotaConcurso DECIMAL(15,2),
  PRIMARY KEY (pcaCodPessoa)
);

-- f77MotivoAlterSalarial (salary changes report): situations and salary history
CREATE TABLE SITUACAO (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE RGL_HISTORICO_SALARIAL (
  CodPessoa INT NOT NULL,
  codMotivo VARCHAR(5),
  DataAlteracao DATETIME
);

-- f77ColabTreinados (trained employees report): courses, course events, person trainings
CREATE TABLE TRN_CURSO (
  crsCodEmpresa VARCHAR(3) NOT NULL,
  crsCodCurso VARCHAR(10) NOT NULL,
  crsTituloCurso VARCHAR(100),
  PRIMARY KEY (crsCodEmpresa, crsCodCurso)
);

CREATE TABLE TRN_EVENTO (
  eveCodEvento INT NOT NULL,
  eveCodEmpresa VARCHAR(3),
  eveCodCurso VARCHAR(10),
  eveDataInicio DATETIME,
  eveDataTermino DATETIME,
  PRIMARY KEY (eveCodEvento)
);

CREATE TABLE CRL_TREINAMENTO (
  CodPessoa INT,
  CodEvento INT,
  Situacao SMALLINT
);

-- f76DepRelPerfilEstatistico (dependents profile report): beneficiary types and dependents
CREATE TABLE TIPBENEF (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

-- (depCodPessoa: the employee, PESSOA_PESS.pesCodPessoa; depIdFalecimento 1 = deceased)
CREATE TABLE DEPENDENTE (
  depCodPessoa INT NOT NULL,
  depNroDependente SMALLINT NOT NULL,
  depNome VARCHAR(100),
  depDtNascimento DATETIME,
  depTipoDepend VARCHAR(2),
  depTipoBeneficiario VARCHAR(5),
  depIdFalecimento SMALLINT,
  PRIMARY KEY (depCodPessoa, depNroDependente)
);

-- oPessCandidato.RemoveCandidato: other per-person tables it deletes from
CREATE TABLE CRL_FORMACAO_ESCOLAR (
  CodPessoa INT
);

CREATE TABLE CRL_CURSO (
  CodPessoa INT
);

CREATE TABLE CRL_EXPERIENCIA (
  CodPessoa INT
);

CREATE TABLE CRL_REFERENCIA (
  CodPessoa INT
);

CREATE TABLE CRL_PESSOA_PERFIL (
  CodPessoa INT
);

CREATE TABLE CRL_INTERESSE (
  CodPessoa INT
);

CREATE TABLE RES_PROC_CANDIDATO (
  cnpCodPessoa INT
);

CREATE TABLE RES_FASES_SELECAO (
  fasCodPessoa INT
);

CREATE TABLE PESQ_CAND (
  psqCodEmpresa VARCHAR(3),
  psqCodPessoa INT
);

CREATE TABLE PESSOA_JURIDICA (
  pjuCodPessoa INT
);

CREATE TABLE PESSOA_FOTO1 (
  pesCodPessoa INT
);

-- f76EstatisMedic (Perfil Saúde) counts these exams by type and result. Type: 'A' admissional,
-- 'P' periódico, 'R' retorno ao trabalho, 'M' mudança de função, 'D' demissional; result: 'A' apto,
-- 'I' inapto.
CREATE TABLE EXAME_MEDICO_PESSOA (
  expCodPessoa INT,
  expDataExame DATETIME,
  expTipoExame CHAR(1),
  expResultado CHAR(1)
);

CREATE TABLE SAU_EXAME_AUDIOMETRICO (
  seaCodPessoa INT
);

CREATE TABLE SAU_AVALIACAO (
  savCodPessoa INT
);

CREATE TABLE SAU_AVALIACAO_QUISITOS (
  saqCodPessoa INT
);

CREATE TABLE SAU_AVALIACAO_QUISITOS_COM (
  sacCodPessoa INT
);

-- Lookups of the shared objects (src/CR77Lib/CRModObj.Telas.vb, CRFAD.Param.vb).
-- ESTRUTURA_LOTACAO.eslLotacaoNroPosicoes (characters of the lotação code at that level) and
-- HIST_MOVIMENTACAO.hmvCodLotacao (lotação in force from the movement on) are read there too.

-- Salary-change reasons listed by f77MotivoAlterSalarial; the code is RGL_HISTORICO_SALARIAL.codMotivo
CREATE TABLE TIPO_ALTERACAO_SALARIAL (
  tasCodMotivo VARCHAR(5) NOT NULL,
  tasDenominacao VARCHAR(50),
  PRIMARY KEY (tasCodMotivo)
);

-- Payroll types a user's profile gives access to (f77GrafAbsenteismo, global users)
CREATE TABLE SIS_PERFIL_FOLHA (
  pflCodUsuario VARCHAR(20) NOT NULL,
  pflCodEmpresa VARCHAR(3) NOT NULL,
  pflCodFolha VARCHAR(4) NOT NULL,
  PRIMARY KEY (pflCodUsuario, pflCodEmpresa, pflCodFolha)
);

-- Company parameters by group, sub-group and number, e.g. the absenteeism target (meta): (1, company, 0, 59)
CREATE TABLE PARAMETRO_GEF (
  pgfGrupo SMALLINT NOT NULL,
  pgfCodEmpresa VARCHAR(3) NOT NULL,
  pgfSubGrupo SMALLINT NOT NULL,
  pgfParametro SMALLINT NOT NULL,
  pgfValor VARCHAR(100),
  PRIMARY KEY (pgfGrupo, pgfCodEmpresa, pgfSubGrupo, pgfParametro)
);

-- f76DepRelPerfilEstatistico (dependents profile report): dependent types, read by oTipoDepend
CREATE TABLE TIPO_DEPENDENTE (
  tdpTipoDepend VARCHAR(2) NOT NULL,
  tdpDescTpDepend VARCHAR(50),
  PRIMARY KEY (tdpTipoDepend)
);
