-- Schema and rows of rugs.mdb; the build makes rugs.mdb beside the program from this file.
-- Dates are text, MM/dd/yyyy, as the lists show them.
CREATE TABLE default_rugs (rug_model TEXT, rug_type TEXT, calc_type TEXT, cmi_set TEXT, begin_date TEXT, end_date TEXT);
CREATE TABLE active_rugs (rug_model TEXT, rug_type TEXT, calc_type TEXT, cmi_set TEXT, begin_date TEXT, end_date TEXT);
CREATE TABLE cmi (setcode TEXT, setname TEXT, setdate TEXT);

INSERT INTO default_rugs VALUES ('44 Group', 'M', 'M', 'C01', '01/01/1998', '12/31/2005');
INSERT INTO default_rugs VALUES ('53 Group', 'M', 'M', 'C02', '01/01/2006', '09/30/2010');
INSERT INTO default_rugs VALUES ('53 Group', 'M', 'N', 'C03', '10/01/2010', '12/31/9999');
INSERT INTO default_rugs VALUES ('34 Group', 'S', 'H', 'S01', '01/01/1998', '12/31/2001');
INSERT INTO default_rugs VALUES ('44 Group', 'S', 'I', 'S02', '01/01/2002', '12/31/2005');
INSERT INTO default_rugs VALUES ('53 Group', 'S', 'M', 'S03', '01/01/2006', '12/31/2009');
INSERT INTO default_rugs VALUES ('53 Group', 'S', 'N', 'S04', '01/01/2010', '12/31/9999');
INSERT INTO active_rugs SELECT * FROM default_rugs;

INSERT INTO cmi VALUES ('C01', '44 Group Medicare -- set of 01/01/1998', '01/01/1998');
INSERT INTO cmi VALUES ('C02', '53 Group Medicare -- set of 01/01/2006', '01/01/2006');
INSERT INTO cmi VALUES ('C03', '53 Group Medicare -- set of 10/01/2010', '10/01/2010');
INSERT INTO cmi VALUES ('S01', '34 Group State -- set of 01/01/1998', '01/01/1998');
INSERT INTO cmi VALUES ('S02', '44 Group State -- set of 01/01/2002', '01/01/2002');
INSERT INTO cmi VALUES ('S03', '53 Group State -- set of 01/01/2006', '01/01/2006');
INSERT INTO cmi VALUES ('S04', '53 Group State -- set of 01/01/2010', '01/01/2010');
