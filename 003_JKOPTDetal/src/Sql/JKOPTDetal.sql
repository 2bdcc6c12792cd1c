-- JK_OPT_Detal: the add-on's own objects in the company database (PostgreSQL, as the
-- database runs here; tools/db.sh loads this after the ERP database). Safe to run again.
SET search_path = dbo, public;

-- Operators of the till: password as lower-case hex MD5 of its UTF-8 text; ParamT_1..ParamT_6
-- as the program's Operatorzy_Parametry describe them (rights to change price, discount,
-- delete rows, document discount: 0 none, 1 with PIN, 2 manager; PIN; administrator Tak/Nie).
CREATE TABLE IF NOT EXISTS dbo.JK_Operatorzy (
  Operator varchar(20) PRIMARY KEY,
  Haslo varchar(32) NOT NULL,
  ParamT_1 varchar(100) NOT NULL DEFAULT '0', ParamT_2 varchar(100) NOT NULL DEFAULT '0',
  ParamT_3 varchar(100) NOT NULL DEFAULT '0', ParamT_4 varchar(100) NOT NULL DEFAULT '0',
  ParamT_5 varchar(100) NOT NULL DEFAULT '', ParamT_6 varchar(100) NOT NULL DEFAULT 'Nie');

-- First administrator (password admin) and a cashier with level 1 rights (password kasjer).
INSERT INTO dbo.JK_Operatorzy VALUES
  ('ADMIN', md5('admin'), '2', '2', '2', '2', '1234', 'Tak'),
  ('KASJER', md5('kasjer'), '1', '1', '1', '1', '1111', 'Nie')
ON CONFLICT (Operator) DO NOTHING;

-- Available quantity (stock less reservations) of a good in a warehouse on a date: the latest
-- stock row up to that date; no row when the good was never in the warehouse.
CREATE OR REPLACE FUNCTION dbo.JK_Dostepne_MAG_TWR(_Data timestamp, _MagId integer, _TwrId integer)
RETURNS TABLE (Dostepne numeric) LANGUAGE sql STABLE AS $$
  SELECT I.TwI_Ilosc - I.TwI_Rezerwacje FROM cdn.TwrIlosci AS I
  WHERE I.TwI_MagId = _MagId AND I.TwI_TwrId = _TwrId AND I.TwI_Data <= _Data
  ORDER BY I.TwI_Data DESC, I.TwI_TwIId DESC LIMIT 1
$$;

-- Available quantity of a good on a date in every warehouse that holds it.
CREATE OR REPLACE FUNCTION dbo.JK_dostepne_twr(_Data timestamp, _TwrId integer)
RETURNS TABLE (Twi_Dostepne numeric, Mag_Symbol varchar) LANGUAGE sql STABLE AS $$
  SELECT D.Dostepne, M.Mag_Symbol FROM cdn.Magazyny AS M
  CROSS JOIN LATERAL dbo.JK_Dostepne_MAG_TWR(_Data, M.Mag_MagID, _TwrId) AS D
  ORDER BY M.Mag_MagID
$$;
