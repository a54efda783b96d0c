-- The code checks and saves of the L&D brokerage masters, over the records their saves keep (db/116).

-- Option writer brokerage: its code check (CheckCodeExist) reads OPTBROK_ID of TBLOPTIONBROKMASTER (MasterTables.OptionBrok):
-- the codes OPTIONBROKER_INSERT keeps.
CREATE VIEW zensatro.tbloptionbrokmaster AS SELECT cbrok AS optbrok_id FROM zensatro.tbloptionbroker;

-- Turnover brokerage: its code check reads TURNBROK_NO of TURNBROK_TAB (the company's brokerage slab maker-checker
-- off): the codes SP_SET_CM_TURNOVERSLAB_TEMP keeps.
CREATE VIEW zensatro.turnbrok_tab AS SELECT cbrokcode AS turnbrok_no FROM zensatro.tblcmturnoverslab;

-- Extra Charges Master (frmLanbeDexExtracharge): a charge per firm, its code check reads FCCODE of tblldextracharge
-- (CcmOp.getTbl_Name), and its save, SP_MASTER_EXTRACHARGE, takes what trySave sends in its order: a blank, the firms,
-- the client, the mode (I, U, D), code, name, default (Y/N), slab rows, login and date.
CREATE TABLE IF NOT EXISTS zensatro.tblldextracharge (
    fnfirmno varchar(10), fccode varchar(20), fcdesc varchar(100), fcisdefault varchar(1), fcslabs text
);
-- The screen reads every reply as a message after "Key=" and two characters (its checks of the reply compare with
-- hidden strings); the reply starts with 99, which commits.
CREATE PROCEDURE zensatro.sp_master_extracharge(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar,
    i5 varchar, i6 varchar, i7 varchar, i8 varchar, i9 varchar, i10 varchar)
LANGUAGE plpgsql AS $$
DECLARE firm text;
BEGIN
  FOREACH firm IN ARRAY ARRAY(SELECT zensatro.ld_firmlist(i2)) LOOP
    DELETE FROM zensatro.tblldextracharge WHERE fnfirmno = firm AND fccode = i5;
    CONTINUE WHEN i4 = 'D';
    INSERT INTO zensatro.tblldextracharge VALUES (firm, i5, i6, i7, i8);
  END LOOP;
  oresult := '99Key=: ' || CASE WHEN i4 = 'D' THEN 'Record Deleted Successfully' ELSE 'Record Saved Successfully' END;
END $$;
