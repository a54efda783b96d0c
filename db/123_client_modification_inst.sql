-- Client modifications of institutional clients (group A1-client-modification, h23b's screens).
-- The brokerage change (FrmCyteVoforInstclient from mnuldclbrokchange) looks its L&D client up in ldfibs: one
-- institutional client, INST01 of firm 1; its test sets the client's brokerage in the tables of db/129 and removes it.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, brcode)
VALUES ('1', 'INST01', 'INST01', 'INSTITUTION ONE FUND', 'Client', 'HO');

-- The brokerage change's tables by the kind its Refresh and Save name (the prefixes of the Save's files): each kind's
-- client brokerage table of db/129 and its code column.
CREATE FUNCTION zensatro.fn_instclientbroktable(ickind varchar, OUT octable varchar, OUT occolumn varchar)
LANGUAGE plpgsql IMMUTABLE AS $$
BEGIN
  SELECT t, c INTO octable, occolumn FROM (VALUES ('jobbing', 'tblstcildcljobbingbrok', 'cjobbingbrokcode'),
      ('delivery', 'tblstcildcldeliverybrok', 'cdeliverybrokcode'), ('turnover', 'tblstcildclturnover', 'cturnoverbrokcode'),
      ('extra', 'tblstcildclextracharges', 'cextrachargescode'), ('ldcarry', 'tblstcildclcarrybrok', 'ccarrybrokcode')) k(n, t, c)
  WHERE k.n = lower(ickind);
END $$;

-- The brokerage change's Refresh: one kind's rows of the clients (comma-separated) under the firm, with the product's
-- description, under the grids' column names.
CREATE PROCEDURE zensatro.sp_instclientbrokerage(OUT oresult varchar, icfirmnumber varchar, icldowncode varchar,
    ickind varchar, OUT ocurbrokerage refcursor)
LANGUAGE plpgsql AS $$
DECLARE k record := zensatro.fn_instclientbroktable(ickind);
BEGIN
  OPEN ocurbrokerage FOR EXECUTE format('SELECT b.cexchcode "CEXCHCODE", b.cbooktype "CBOOKTYPE", b.%I "BROKCODE",'
      ' b.dvalidupto "DVALIDUPTO", p.cproductdescription "CPRODUCTDESCRIPTION", b.cgroupcode "CGROUPCODE",'
      ' b.nprouctcode "NPROUCTCODE", b.nbroktransactionno "NBROKTRANSACTIONNO", b.cldowncode "CLDOWNCODE"'
      ' FROM zensatro.%I b LEFT JOIN zensatro.tblproduct p ON p.cfirmnumber = b.cfirmnumber AND p.nproductcode = b.nprouctcode'
      ' WHERE b.cfirmnumber = $1 AND b.cldowncode = ANY ($2) ORDER BY b.cexchcode, b.cbooktype', k.occolumn, k.octable)
    USING icfirmnumber, (SELECT array_agg(btrim(c)) FROM unnest(string_to_array(icldowncode, ',')) c);
  oresult := 'OK';
END $$;
