-- The module's own system tables: users and levels, their companies and privileges, audit trail,
-- module options and parameters, restricted hours (when a user may not work).
CREATE TABLE SIS_NIVEL (
  nivNivel SMALLINT NOT NULL,
  nivNome VARCHAR(40),
  nivPrivilegio VARCHAR(20),
  PRIMARY KEY (nivNivel)
);

CREATE TABLE SIS_USUARIO (
  usuCodUsuario VARCHAR(30) NOT NULL,
  usuSenha VARCHAR(64) NOT NULL,
  usuNivel SMALLINT NOT NULL,
  PRIMARY KEY (usuCodUsuario)
);

CREATE TABLE SIS_USUARIO_EMPRESA (
  uemCodUsuario VARCHAR(30) NOT NULL,
  uemCodEmpresa VARCHAR(3) NOT NULL,
  uemTipoRestricao SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (uemCodUsuario, uemCodEmpresa)
);

CREATE TABLE SIS_RECURSO_USUARIO (
  rcuCustomID VARCHAR(10) NOT NULL DEFAULT '',
  rcuNroModulo SMALLINT NOT NULL,
  rcuCodUsuario VARCHAR(30) NOT NULL,
  rcuItemID VARCHAR(10) NOT NULL,
  rcuPrivilegio VARCHAR(20),
  PRIMARY KEY (rcuCustomID, rcuNroModulo, rcuCodUsuario, rcuItemID)
);

CREATE TABLE SIS_AUDITORIA (
  audId INT NOT NULL AUTO_INCREMENT,
  audDataHora DATETIME NOT NULL,
  audCodUsuario VARCHAR(30),
  audCodEmpresa VARCHAR(3),
  audNroModulo SMALLINT,
  audNroEstacao SMALLINT,
  audTexto VARCHAR(255),
  PRIMARY KEY (audId)
);

CREATE TABLE SIS_OPCAO_MODULO (
  opmNroModulo SMALLINT NOT NULL,
  opmGrupo INT NOT NULL,
  opmOpcao INT NOT NULL,
  opmValor VARCHAR(60),
  PRIMARY KEY (opmNroModulo, opmGrupo, opmOpcao)
);

CREATE TABLE SIS_PARAMETRO (
  parNroModulo SMALLINT NOT NULL,
  parNome VARCHAR(40) NOT NULL,
  parValor VARCHAR(60),
  PRIMARY KEY (parNroModulo, parNome)
);

CREATE TABLE SIS_RESTRICAO_HORARIO (
  rhoCodUsuario VARCHAR(30) NOT NULL,
  rhoDiaSemana SMALLINT NOT NULL,
  rhoHoraInicio VARCHAR(5) NOT NULL,
  rhoHoraFim VARCHAR(5) NOT NULL,
  PRIMARY KEY (rhoCodUsuario, rhoDiaSemana)
);
