-- Stand-in for the IBM iSeries back office: the tables the programs read and write there.
-- An IBMDA400 connection opens "<Data Source>.db" beside the program, made from this file when missing.
CREATE TABLE U4CONST (CNKEY CHAR(10));
CREATE TABLE update_scripts (us_package CHAR(10), us_uid INTEGER, us_sql VARCHAR(4000));
CREATE TABLE update_server2 (us_server VARCHAR(128), us_username VARCHAR(32), us_password VARCHAR(128));
-- The updater downloads from the web service stand-in (stubs/Http).
INSERT INTO update_server2 (us_server, us_username, us_password) VALUES ('http://127.0.0.1:10090/', 'USERNAME', ENCRYPT('PASSWORD', '<decrypt-key>'));
