-- Config.db: the reference data that clsTools reads (countries, banks, collection banks,
-- currencies, cheque images and their sizes in mm, default field layouts, system version).
-- The build turns this script into the keyed Config.db beside the executable.
-- The ids are INT so that they read as Integers like CountryValue, iBankID and the currency ids:
-- the forms select them with ComboBox.SelectedValue, which Mono matches with Equals (Int64 never
-- equals Integer).
CREATE TABLE country (id INT PRIMARY KEY, ar_name TEXT, en_name TEXT, fr_name TEXT);
-- bankrec has its Arabic name second: frmPrintMultiCheque adds its blank bank row by position.
CREATE TABLE bankrec (id INT PRIMARY KEY, ar_name TEXT, en_name TEXT, fr_name TEXT, countryid INT, mainbank INTEGER, chequeimageid INT);
CREATE TABLE bankcatch (id INT PRIMARY KEY, countryid INT, ar_name TEXT, en_name TEXT, fr_name TEXT);
CREATE TABLE currencyRec (id INT PRIMARY KEY, countryid INT, ar_name TEXT, en_name TEXT, fr_name TEXT, abbreviation TEXT, Installed TEXT, parts INTEGER, ar_parts TEXT, en_parts TEXT, fr_parts TEXT);
CREATE TABLE chequeimages (id INT PRIMARY KEY, image BLOB, width REAL, height REAL);
CREATE TABLE bankrecfield (bankrecid INT, Fieldname TEXT, fontsize REAL, Lineweight INTEGER, horizontaldimension REAL, Verticaldimension REAL, width INTEGER, Linespacing REAL, Alignment INTEGER, DateSeparated INTEGER);
CREATE TABLE SystemVersion (Version TEXT);

INSERT INTO SystemVersion VALUES ('2.0.0');

INSERT INTO country VALUES
  (1, 'الأردن', 'Jordan', 'Jordanie'),
  (2, 'السعودية', 'Saudi Arabia', 'Arabie saoudite'),
  (3, 'الإمارات', 'United Arab Emirates', 'Émirats arabes unis');

INSERT INTO bankrec (id, countryid, ar_name, en_name, fr_name, mainbank, chequeimageid) VALUES
  (1, 1, 'البنك العربي', 'Arab Bank', 'Banque arabe', 1, 1),
  (2, 1, 'بنك الإسكان', 'Housing Bank', 'Banque de l''habitat', 2, 2),
  (3, 1, 'بنك الاتحاد', 'Bank al Etihad', 'Banque al Etihad', 3, 3),
  (4, 2, 'البنك الأهلي السعودي', 'Saudi National Bank', 'Banque nationale saoudienne', 4, 4),
  (5, 2, 'مصرف الراجحي', 'Al Rajhi Bank', 'Banque Al Rajhi', 5, 5),
  (6, 3, 'بنك الإمارات دبي الوطني', 'Emirates NBD', 'Emirates NBD', 6, 6),
  (7, 3, 'بنك أبوظبي الأول', 'First Abu Dhabi Bank', 'Première banque d''Abou Dabi', 7, 7);

INSERT INTO bankcatch VALUES
  (1, 1, 'البنك العربي', 'Arab Bank', 'Banque arabe'),
  (2, 1, 'بنك الإسكان', 'Housing Bank', 'Banque de l''habitat'),
  (3, 1, 'بنك الاتحاد', 'Bank al Etihad', 'Banque al Etihad'),
  (4, 2, 'البنك الأهلي السعودي', 'Saudi National Bank', 'Banque nationale saoudienne'),
  (5, 2, 'مصرف الراجحي', 'Al Rajhi Bank', 'Banque Al Rajhi'),
  (6, 3, 'بنك الإمارات دبي الوطني', 'Emirates NBD', 'Emirates NBD'),
  (7, 3, 'بنك أبوظبي الأول', 'First Abu Dhabi Bank', 'Première banque d''Abou Dabi');

INSERT INTO currencyRec VALUES
  (1, 1, 'دينار أردني', 'Jordanian Dinar', 'Dinar jordanien', 'Dinar', 'ديناراً أردنياً', 1000, 'فلس', 'Fils', 'Fil'),
  (2, 1, 'دولار أمريكي', 'US Dollar', 'Dollar américain', 'Dollar', 'دولاراً أمريكياً', 100, 'سنت', 'Cents', 'Cent'),
  (3, 2, 'ريال سعودي', 'Saudi Riyal', 'Riyal saoudien', 'Riyal', 'ريالاً سعودياً', 100, 'هللة', 'Halalas', 'Halala'),
  (4, 3, 'درهم إماراتي', 'UAE Dirham', 'Dirham émirati', 'Dirham', 'درهماً إماراتياً', 100, 'فلس', 'Fils', 'Fil');

-- A blank placeholder image for every bank, at a real cheque size (mm).
INSERT INTO chequeimages (id, image, width, height) SELECT id, X'89504e470d0a1a0a0000000d494844520000000800000004080300000084138ec200000003504c5445eef3f888f108200000000b4944415408d76360200c00002400012e1e71a00000000049454e44ae426082', 175, 80 FROM bankrec;

-- Default position (cm from the cheque's top-left), font and width of every field, for every bank.
-- Alignment is 16, 64 or 32 (left, right, centre): the screen labels take it as a ContentAlignment
-- and the printers as left, right, centre.
WITH f (Fieldname, fontsize, h, v, width, Alignment) AS (VALUES
  ('txtUnderlinecheck', 9, 1.0, 0.4, 160, 16),
  ('txtPlace', 10, 8.5, 1.0, 130, 16),
  ('txtdate', 11, 13.0, 1.0, 130, 16),
  ('txtduedate', 10, 13.0, 1.6, 130, 16),
  ('txtFullamount', 11, 13.0, 2.2, 130, 16),
  ('txtBeneficiaryName', 12, 2.5, 2.6, 400, 64),
  ('txtSpotting', 9, 2.5, 3.5, 420, 64),
  ('txtFractionalamount', 10, 2.5, 4.3, 300, 64),
  ('txtCorrectamount', 12, 13.2, 3.5, 110, 32),
  ('txtCurrency', 10, 15.8, 3.5, 50, 32),
  ('txtCheckstatement', 10, 2.5, 5.2, 300, 64),
  ('txtAccountNo', 10, 2.5, 6.3, 200, 16),
  ('txtsignaturename', 10, 12.0, 6.6, 180, 32))
INSERT INTO bankrecfield SELECT b.id, f.Fieldname, f.fontsize, 0, f.h, f.v, f.width, 0, f.Alignment, 0 FROM bankrec b, f;
