-- Master database (SpoResMAS.accdb): nations and officials.

CREATE TABLE masNat (
    NatID INTEGER PRIMARY KEY AUTOINCREMENT,
    txtNamesh TEXT COLLATE NOCASE
);

INSERT INTO masNat (txtNamesh) VALUES ('AFG');
INSERT INTO masNat (txtNamesh) VALUES ('AGO');
INSERT INTO masNat (txtNamesh) VALUES ('ALB');
INSERT INTO masNat (txtNamesh) VALUES ('ALG');
INSERT INTO masNat (txtNamesh) VALUES ('AND');
INSERT INTO masNat (txtNamesh) VALUES ('ANG');
INSERT INTO masNat (txtNamesh) VALUES ('ANT');
INSERT INTO masNat (txtNamesh) VALUES ('ARG');
INSERT INTO masNat (txtNamesh) VALUES ('ARM');
INSERT INTO masNat (txtNamesh) VALUES ('ASA');
INSERT INTO masNat (txtNamesh) VALUES ('AUS');
INSERT INTO masNat (txtNamesh) VALUES ('AUT');
INSERT INTO masNat (txtNamesh) VALUES ('AZE');
INSERT INTO masNat (txtNamesh) VALUES ('BAR');
INSERT INTO masNat (txtNamesh) VALUES ('BEL');
INSERT INTO masNat (txtNamesh) VALUES ('BER');
INSERT INTO masNat (txtNamesh) VALUES ('BHA');
INSERT INTO masNat (txtNamesh) VALUES ('BIH');
INSERT INTO masNat (txtNamesh) VALUES ('BLR');
INSERT INTO masNat (txtNamesh) VALUES ('BOL');
INSERT INTO masNat (txtNamesh) VALUES ('BRA');
INSERT INTO masNat (txtNamesh) VALUES ('BUL');
INSERT INTO masNat (txtNamesh) VALUES ('CAN');
INSERT INTO masNat (txtNamesh) VALUES ('CAY');
INSERT INTO masNat (txtNamesh) VALUES ('CHI');
INSERT INTO masNat (txtNamesh) VALUES ('CHN');
INSERT INTO masNat (txtNamesh) VALUES ('CMR');
INSERT INTO masNat (txtNamesh) VALUES ('COL');
INSERT INTO masNat (txtNamesh) VALUES ('CRC');
INSERT INTO masNat (txtNamesh) VALUES ('CRO');
INSERT INTO masNat (txtNamesh) VALUES ('CYP');
INSERT INTO masNat (txtNamesh) VALUES ('CZE');
INSERT INTO masNat (txtNamesh) VALUES ('DAN');
INSERT INTO masNat (txtNamesh) VALUES ('EGY');
INSERT INTO masNat (txtNamesh) VALUES ('ESA');
INSERT INTO masNat (txtNamesh) VALUES ('EST');
INSERT INTO masNat (txtNamesh) VALUES ('ETH');
INSERT INTO masNat (txtNamesh) VALUES ('FIJ');
INSERT INTO masNat (txtNamesh) VALUES ('FIN');
INSERT INTO masNat (txtNamesh) VALUES ('FRA');
INSERT INTO masNat (txtNamesh) VALUES ('GBR');
INSERT INTO masNat (txtNamesh) VALUES ('GEO');
INSERT INTO masNat (txtNamesh) VALUES ('GER');
INSERT INTO masNat (txtNamesh) VALUES ('GHA');
INSERT INTO masNat (txtNamesh) VALUES ('GRE');
INSERT INTO masNat (txtNamesh) VALUES ('GRN');
INSERT INTO masNat (txtNamesh) VALUES ('GUA');
INSERT INTO masNat (txtNamesh) VALUES ('HKG');
INSERT INTO masNat (txtNamesh) VALUES ('HON');
INSERT INTO masNat (txtNamesh) VALUES ('HUN');
INSERT INTO masNat (txtNamesh) VALUES ('IND');
INSERT INTO masNat (txtNamesh) VALUES ('IRA');
INSERT INTO masNat (txtNamesh) VALUES ('IRE');
INSERT INTO masNat (txtNamesh) VALUES ('ISL');
INSERT INTO masNat (txtNamesh) VALUES ('ISR');
INSERT INTO masNat (txtNamesh) VALUES ('ISV');
INSERT INTO masNat (txtNamesh) VALUES ('ITA');
INSERT INTO masNat (txtNamesh) VALUES ('JAM');
INSERT INTO masNat (txtNamesh) VALUES ('JPN');
INSERT INTO masNat (txtNamesh) VALUES ('KAZ');
INSERT INTO masNat (txtNamesh) VALUES ('KEN');
INSERT INTO masNat (txtNamesh) VALUES ('KGZ');
INSERT INTO masNat (txtNamesh) VALUES ('KOR');
INSERT INTO masNat (txtNamesh) VALUES ('KOS');
INSERT INTO masNat (txtNamesh) VALUES ('KUW');
INSERT INTO masNat (txtNamesh) VALUES ('LAT');
INSERT INTO masNat (txtNamesh) VALUES ('LES');
INSERT INTO masNat (txtNamesh) VALUES ('LIB');
INSERT INTO masNat (txtNamesh) VALUES ('LIE');
INSERT INTO masNat (txtNamesh) VALUES ('LTU');
INSERT INTO masNat (txtNamesh) VALUES ('LUX');
INSERT INTO masNat (txtNamesh) VALUES ('MAD');
INSERT INTO masNat (txtNamesh) VALUES ('MAR');
INSERT INTO masNat (txtNamesh) VALUES ('MDA');
INSERT INTO masNat (txtNamesh) VALUES ('MEX');
INSERT INTO masNat (txtNamesh) VALUES ('MGL');
INSERT INTO masNat (txtNamesh) VALUES ('MKD');
INSERT INTO masNat (txtNamesh) VALUES ('MLT');
INSERT INTO masNat (txtNamesh) VALUES ('MNE');
INSERT INTO masNat (txtNamesh) VALUES ('MON');
INSERT INTO masNat (txtNamesh) VALUES ('NED');
INSERT INTO masNat (txtNamesh) VALUES ('NEP');
INSERT INTO masNat (txtNamesh) VALUES ('NOR');
INSERT INTO masNat (txtNamesh) VALUES ('NZL');
INSERT INTO masNat (txtNamesh) VALUES ('OLY');
INSERT INTO masNat (txtNamesh) VALUES ('PAK');
INSERT INTO masNat (txtNamesh) VALUES ('PER');
INSERT INTO masNat (txtNamesh) VALUES ('PHI');
INSERT INTO masNat (txtNamesh) VALUES ('POL');
INSERT INTO masNat (txtNamesh) VALUES ('POR');
INSERT INTO masNat (txtNamesh) VALUES ('PRK');
INSERT INTO masNat (txtNamesh) VALUES ('PUR');
INSERT INTO masNat (txtNamesh) VALUES ('ROU');
INSERT INTO masNat (txtNamesh) VALUES ('RSA');
INSERT INTO masNat (txtNamesh) VALUES ('RSM');
INSERT INTO masNat (txtNamesh) VALUES ('RUS');
INSERT INTO masNat (txtNamesh) VALUES ('SEN');
INSERT INTO masNat (txtNamesh) VALUES ('SLO');
INSERT INTO masNat (txtNamesh) VALUES ('SPA');
INSERT INTO masNat (txtNamesh) VALUES ('SRB');
INSERT INTO masNat (txtNamesh) VALUES ('SUD');
INSERT INTO masNat (txtNamesh) VALUES ('SUI');
INSERT INTO masNat (txtNamesh) VALUES ('SVK');
INSERT INTO masNat (txtNamesh) VALUES ('SWE');
INSERT INTO masNat (txtNamesh) VALUES ('SWZ');
INSERT INTO masNat (txtNamesh) VALUES ('THA');
INSERT INTO masNat (txtNamesh) VALUES ('TJK');
INSERT INTO masNat (txtNamesh) VALUES ('TPE');
INSERT INTO masNat (txtNamesh) VALUES ('TRI');
INSERT INTO masNat (txtNamesh) VALUES ('TUR');
INSERT INTO masNat (txtNamesh) VALUES ('UKR');
INSERT INTO masNat (txtNamesh) VALUES ('UNK');
INSERT INTO masNat (txtNamesh) VALUES ('URU');
INSERT INTO masNat (txtNamesh) VALUES ('USA');
INSERT INTO masNat (txtNamesh) VALUES ('UZB');
INSERT INTO masNat (txtNamesh) VALUES ('VEN');
INSERT INTO masNat (txtNamesh) VALUES ('ZIM');

CREATE TABLE masOff (
    OffID INTEGER PRIMARY KEY AUTOINCREMENT,
    txtOffSM TEXT COLLATE NOCASE,
    txtOffIdent TEXT COLLATE NOCASE,
    txtFstName TEXT COLLATE NOCASE,
    txtLstName TEXT COLLATE NOCASE,
    txtSex TEXT COLLATE NOCASE,
    txtNat TEXT COLLATE NOCASE,
    txtInf1 TEXT COLLATE NOCASE,
    txtInf2 TEXT COLLATE NOCASE,
    txtInf3 TEXT COLLATE NOCASE,
    txtInf4 TEXT COLLATE NOCASE,
    txtInf5 TEXT COLLATE NOCASE
);
