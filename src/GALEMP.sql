-- The files of AS/400 library GALEMP that the program uses, as schema galemp of the stand-in server.
CREATE SCHEMA galemp;
CREATE TABLE galemp.empdpt (dptcod varchar(4) PRIMARY KEY, dptdsc varchar(40) NOT NULL);
CREATE TABLE galemp.empjob (jobcod varchar(4) PRIMARY KEY, jobdsc varchar(40) NOT NULL);
CREATE TABLE galemp.empuns (unscod varchar(4) PRIMARY KEY, unsdsc varchar(40) NOT NULL);
CREATE TABLE galemp.empmst (empno integer PRIMARY KEY, emplnm varchar(30) NOT NULL, empfnm varchar(30) NOT NULL,
    dptcod varchar(4), jobcod varchar(4), unscod varchar(4));
CREATE TABLE galemp.emphrs (empno integer NOT NULL REFERENCES galemp.empmst, hrsdat date NOT NULL, hours numeric(5, 2) NOT NULL);
