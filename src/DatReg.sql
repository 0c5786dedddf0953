-- Schema of DatReg.mdb.
CREATE TABLE UserReg (注册码 TEXT);
