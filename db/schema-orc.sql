-- f77GrafQLRealizado (Orçamento x Realizado): the HR budget, one planned value per company,
-- branch and lotação, competência (yyyymm) and rubric group. orcNroFilial 0 is the budget of the
-- whole company and orcCodLotacao '' that of the whole branch.
CREATE TABLE ORCAMENTO_RH (
  orcCodEmpresa VARCHAR(3) NOT NULL,
  orcNroFilial SMALLINT NOT NULL,
  orcCodLotacao VARCHAR(17) NOT NULL,
  orcDataCompet INT NOT NULL,
  orcCodGrupo SMALLINT NOT NULL,
  orcValor DECIMAL(15,2),
  PRIMARY KEY (orcCodEmpresa, orcNroFilial, orcCodLotacao, orcDataCompet, orcCodGrupo)
);
