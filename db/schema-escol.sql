-- f77EstatisticasEscolaridade (education profile): the education levels; the code is
-- PESSOA_FISICA.pfiGrauInstrucao
CREATE TABLE GRAUINST (
  cadCodDetAssunto VARCHAR(5) NOT NULL,
  cadDenominacao VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);
