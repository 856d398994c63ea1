-- f77HeadcountNv (HeadCount x TurnOver chart): per station, company and competência (yyyymm), the
-- people employed at the month's end, the month's admissions and dismissals and the turnover in %
CREATE TABLE RGL_GRAF_HEADCOUNT (
  NroEstacao SMALLINT,
  CodEmpresa VARCHAR(3),
  Competencia INT,
  Headcount INT,
  Admitidos INT,
  Demitidos INT,
  Turnover DECIMAL(7,2)
);
