-- The company database's tables that the Vendor Summary reads (year tag empty).
CREATE TABLE branches (
  brancode INT NOT NULL PRIMARY KEY,
  brandesc VARCHAR(60) NOT NULL
);

CREATE TABLE glaccts (
  brancode INT NOT NULL,
  acctcode VARCHAR(20) NOT NULL,
  acctdesc VARCHAR(100),
  accttype VARCHAR(20),
  PRIMARY KEY (brancode, acctcode)
);

CREATE TABLE glmast (
  brancode INT NOT NULL,
  vochtype VARCHAR(10) NOT NULL,
  vochno INT NOT NULL,
  PRIMARY KEY (brancode, vochtype, vochno)
);

CREATE TABLE gltran (
  brancode INT NOT NULL,
  acctcode VARCHAR(20) NOT NULL,
  vochdate DATE NOT NULL,
  amount DECIMAL(15,4) NOT NULL DEFAULT 0,
  drcrsign INT NOT NULL,
  iscancel INT
);

CREATE TABLE gltranlink (
  brancode INT NOT NULL,
  vochtype VARCHAR(10) NOT NULL,
  vochno INT NOT NULL,
  vochdate DATE NOT NULL,
  dracctcode VARCHAR(20),
  dramount DECIMAL(15,4),
  cracctcode VARCHAR(20),
  cramount DECIMAL(15,4),
  iscancel INT
);

CREATE TABLE aduseraccts (
  brancode INT NOT NULL,
  acctcode VARCHAR(20) NOT NULL,
  alowview INT
);
