-- MyLog1 のテーブル (MySQL / MariaDB)。周波数は kHz、日時は UTC
CREATE TABLE qsolog (
  QSO INT AUTO_INCREMENT PRIMARY KEY,
  date DATETIME NOT NULL,
  callsign VARCHAR(20) NOT NULL,
  freq INT NOT NULL,
  mode VARCHAR(10) NOT NULL,
  hisRST VARCHAR(5) NOT NULL,
  myRST VARCHAR(5) NOT NULL,
  myRadio INT NOT NULL,
  myLoc VARCHAR(30),
  hisName VARCHAR(30),
  memo TEXT,
  contest BOOLEAN NOT NULL DEFAULT FALSE,
  QSLprom BOOLEAN NOT NULL DEFAULT FALSE,
  QSLsend BOOLEAN NOT NULL DEFAULT FALSE,
  QSLrecv BOOLEAN NOT NULL DEFAULT FALSE
);

CREATE TABLE equipment (
  ptn INT AUTO_INCREMENT PRIMARY KEY,
  Radio VARCHAR(30) NOT NULL,
  Output VARCHAR(10) NOT NULL,
  Ant VARCHAR(30) NOT NULL,
  torokubi DATETIME NOT NULL
);
INSERT INTO equipment (Radio, Output, Ant, torokubi) VALUES ('IC-7300', '100W', 'Dipole', NOW());

CREATE TABLE mode (mode VARCHAR(10) NOT NULL, rst VARCHAR(3) NOT NULL);
INSERT INTO mode VALUES ('SSB', '59'), ('CW', '599'), ('AM', '59'), ('FM', '59'), ('RTTY', '599'), ('PSK', '599');

CREATE TABLE freq (freq INT NOT NULL);
INSERT INTO freq VALUES (1810), (3500), (7000), (14000), (21000), (28000), (50000);

-- 呼出符号の国際分配: 先頭3文字を Asc(c1)*10000 + Asc(c2)*100 + Asc(c3) で表した範囲
CREATE TABLE ituprefix (start INT NOT NULL, stop INT NOT NULL, country VARCHAR(40) NOT NULL);
-- ITU の呼出符号シリーズ。数字は英字より前に並ぶので JAA-JSZ は JA0-JSZ、KAA-KZZ は K00-KZZ として持つ
INSERT INTO ituprefix (start, stop, country)
WITH series (first, last, country) AS (VALUES
  ('JA0', 'JSZ', 'Japan'), ('7J0', '7NZ', 'Japan'), ('8J0', '8NZ', 'Japan'),
  ('AA0', 'ALZ', 'United States'), ('K00', 'KZZ', 'United States'), ('N00', 'NZZ', 'United States'),
  ('W00', 'WZZ', 'United States'),
  ('CF0', 'CKZ', 'Canada'), ('CY0', 'CZZ', 'Canada'), ('VA0', 'VGZ', 'Canada'), ('VO0', 'VOZ', 'Canada'),
  ('VX0', 'VYZ', 'Canada'), ('XJ0', 'XOZ', 'Canada'),
  ('G00', 'GZZ', 'United Kingdom'), ('M00', 'MZZ', 'United Kingdom'), ('VP0', 'VQZ', 'United Kingdom'),
  ('VS0', 'VSZ', 'United Kingdom'), ('ZB0', 'ZJZ', 'United Kingdom'), ('ZN0', 'ZOZ', 'United Kingdom'),
  ('ZQ0', 'ZQZ', 'United Kingdom'), ('200', '2ZZ', 'United Kingdom'),
  ('DA0', 'DRZ', 'Germany'), ('Y20', 'Y9Z', 'Germany'),
  ('F00', 'FZZ', 'France'), ('HW0', 'HYZ', 'France'), ('TH0', 'THZ', 'France'), ('TK0', 'TKZ', 'France'),
  ('TM0', 'TMZ', 'France'), ('TO0', 'TQZ', 'France'), ('TV0', 'TXZ', 'France'),
  ('I00', 'IZZ', 'Italy'),
  ('AM0', 'AOZ', 'Spain'), ('EA0', 'EHZ', 'Spain'),
  ('R00', 'RZZ', 'Russia'), ('UA0', 'UIZ', 'Russia'),
  ('B00', 'BZZ', 'China'), ('3H0', '3UZ', 'China'), ('VR0', 'VRZ', 'China'), ('XS0', 'XSZ', 'China'),
  ('DS0', 'DTZ', 'Korea'), ('D70', 'D9Z', 'Korea'), ('HL0', 'HLZ', 'Korea'), ('6K0', '6NZ', 'Korea'),
  ('AX0', 'AXZ', 'Australia'), ('VH0', 'VNZ', 'Australia'), ('VZ0', 'VZZ', 'Australia'),
  ('ZK0', 'ZMZ', 'New Zealand'),
  ('PP0', 'PYZ', 'Brazil'), ('ZV0', 'ZZZ', 'Brazil'))
SELECT ASCII(first) * 10000 + ASCII(SUBSTRING(first, 2, 1)) * 100 + ASCII(SUBSTRING(first, 3, 1)),
       ASCII(last) * 10000 + ASCII(SUBSTRING(last, 2, 1)) * 100 + ASCII(SUBSTRING(last, 3, 1)), country
FROM series;
