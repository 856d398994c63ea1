-- The rows the program needs to start: one company, the user levels and one user (ADMIN, password
-- "admin", level 0: every option). The privilege string has one flag per right: 1 access, 4 run.
INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('001', 'Empresa Modelo');
INSERT INTO SIS_NIVEL (nivNivel, nivNome, nivPrivilegio) VALUES (0, 'Administrador', '1111'), (1, 'Usuário', '1111');
INSERT INTO SIS_USUARIO (usuCodUsuario, usuSenha, usuNivel) VALUES ('ADMIN', '8C6976E5B5410415BDE908BD4DEE15DFB167A9C873FC4BB8A81F6F2AB448A918', 0);
INSERT INTO SIS_PARAMETRO (parNroModulo, parNome, parValor) VALUES (22, 'TempoMaxInatividade', '15'), (22, 'RestricaoHorario', '0');
