-- Stand-in for the IBM iSeries back office: the tables the programs read and write there.
-- An IBMDA400 connection opens "<Data Source>.db" beside the program, made from this file when missing.
CREATE TABLE U4CONST (CNKEY CHAR(10));
