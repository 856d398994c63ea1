-- f76EstatisticaAcidDoencaNew (work accidents and occupational diseases chart): one row per
-- occurrence of a person. Type 'A' = work accident, 'D' = occupational disease; the days away
-- count in the competência of the occurrence date. The chart rows go to RGL_GRAF_AFASTAMENTO.
CREATE TABLE HIST_ACID_DOENCA (
  hadCodPessoa INT NOT NULL,
  hadDataOcorrencia DATETIME NOT NULL,
  hadTipoOcorrencia CHAR(1) NOT NULL,
  hadDiasAfastamento INT
);
