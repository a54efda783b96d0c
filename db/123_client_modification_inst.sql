-- Client modifications of institutional clients.
-- The brokerage change (FrmCyteVoforInstclient from mnuldclbrokchange) looks its L&D client up in ldfibs: one
-- institutional client, INST01 of firm 1; its test sets the client's brokerage in the tables of db/129 and removes it.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, brcode, family)
VALUES ('1', 'INST01', 'INST01', 'INSTITUTION ONE FUND', 'Client', 'HO', 'INSTFAM');

-- The back office's family accounts (ldbo.famaccts over @cmldlink, with the columns the program's screens name: the
-- brokerage change lists a branch's families from it, the L&D family master shows them) and its accounts' client
-- types (ldbo.accountdetail: institute, warehousing, FII), which the brokerage change's client list and F2 search
-- filter by; INST01's family and its institute flag.
CREATE TABLE ldbo.famaccts (firmnumber varchar(10), oowncode varchar(20), fibsacct varchar(100),
    address1 varchar(100), address2 varchar(100), address3 varchar(100), city varchar(50), pincode varchar(10),
    country varchar(50), cstate varchar(50), brcode varchar(20), cemail varchar(100), cmobileno varchar(30), fax varchar(30),
    cinterestcode varchar(20), comgeoacronym varchar(20), nomgeoctm numeric, ninstfamily numeric, nactive numeric,
    nblockonly numeric, noptoutflag numeric, cstatustype varchar(20), catlasid varchar(20), cbrokpaidacct varchar(20),
    cfundepositacct varchar(20), csharedepositacct varchar(20), cmasterfranchise varchar(20), ccountryofdomicle varchar(50),
    cgstno varchar(20), cremarks varchar(4000), dopeningdate date, dclosedate date);
CREATE TABLE ldbo.accountdetail (firmnumber varchar(10), oowncode varchar(20), institute varchar(1),
    warehousing varchar(1), fii varchar(1));
INSERT INTO ldbo.famaccts (firmnumber, oowncode, fibsacct, brcode, ninstfamily, nactive)
VALUES ('1', 'INSTFAM', 'INSTITUTION FAMILY', 'HO', 1, 1);
INSERT INTO ldbo.accountdetail (firmnumber, oowncode, institute, warehousing, fii) VALUES ('1', 'INST01', 'Y', 'N', 'N');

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
      ' WHERE b.cfirmnumber = $1 AND b.cldowncode = ANY ($2) ORDER BY b.cexchcode, b.cbooktype, b.dvalidupto', k.occolumn, k.octable)
    USING icfirmnumber, (SELECT array_agg(btrim(c)) FROM unnest(string_to_array(icldowncode, ',')) c);
  oresult := 'OK';
END $$;

-- The brokerage change's Save: each kind's file (the grid's rows: exchange, book type, code, valid upto dd/mm/yyyy,
-- product description, group, product, transaction number, client; the carry-forward file without the description)
-- becomes the rows of the clients (comma-separated) under the firm in its table, and each client's brokerage
-- master waits for its verification (I) in tblldbrokclmast, as the modified brokerage client verification lists it.
CREATE PROCEDURE zensatro.sp_cmcytevoslab(OUT oresult varchar, icuact varchar, icldowncode varchar,
    icldintcode varchar, icclientname varchar, icclienttype varchar, incommonclientnumber numeric,
    icfilejobbing varchar, icfiledelivery varchar, icfileturnover varchar, icfileextra varchar, icfilecarry varchar,
    icfirmnumber varchar, icmaker varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcclients varchar[] := ARRAY(SELECT btrim(c) FROM unnest(string_to_array(icldowncode, ',')) c WHERE btrim(c) <> '');
  lcclient varchar; f record; k record; r text[]; g integer; lcint varchar; lcname varchar; lnclient numeric;
BEGIN
  IF coalesce(array_length(lcclients, 1), 0) = 0 THEN oresult := '98Select Client Code'; RETURN; END IF;
  FOR f IN SELECT * FROM (VALUES ('jobbing', icfilejobbing), ('delivery', icfiledelivery), ('turnover', icfileturnover),
      ('extra', icfileextra), ('ldcarry', icfilecarry)) v(kind, file) LOOP
    k := zensatro.fn_instclientbroktable(f.kind);
    g := CASE f.kind WHEN 'ldcarry' THEN 5 ELSE 6 END;
    EXECUTE format('DELETE FROM zensatro.%I WHERE cfirmnumber = $1 AND cldowncode = ANY ($2)', k.octable) USING icfirmnumber, lcclients;
    FOR r IN SELECT string_to_array(line, '|')
        FROM regexp_split_to_table(replace(pg_read_file(rtrim(icfiledir, '/') || '/' || f.file), U&'\FEFF', ''), E'\r?\n') line LOOP
      CONTINUE WHEN coalesce(btrim(r[1]), '') = '';
      EXECUTE format('INSERT INTO zensatro.%I (cldowncode, cfirmnumber, cexchcode, cbooktype, %I, dvalidupto, cgroupcode,'
          ' nprouctcode, nbroktransactionno, dmodifieddate, cmaker) VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, localtimestamp, $10)',
          k.octable, k.occolumn)
        USING coalesce(nullif(btrim(r[g + 3]), ''), lcclients[1]), icfirmnumber, btrim(r[1]), btrim(r[2]), btrim(r[3]),
          to_date(btrim(r[4]), 'DD/MM/YYYY'), btrim(r[g]), nullif(btrim(r[g + 1]), '')::numeric,
          nullif(btrim(r[g + 2]), '')::numeric, icmaker;
    END LOOP;
  END LOOP;
  FOREACH lcclient IN ARRAY lcclients LOOP
    lcint := NULL; lcname := NULL; lnclient := NULL;
    SELECT code, fibsacct INTO lcint, lcname FROM zensatro.ldfibs WHERE oowncode = lcclient AND firmnumber = icfirmnumber LIMIT 1;
    SELECT ncommonclientnumber INTO lnclient FROM zensatro.tblldcldetails
      WHERE cowncode = lcclient AND cfirmnumber = icfirmnumber LIMIT 1;
    lcint := coalesce(lcint, nullif(icldintcode, '')); lcname := coalesce(lcname, nullif(icclientname, ''));
    lnclient := coalesce(lnclient, nullif(incommonclientnumber, 0));
    UPDATE zensatro.tblldbrokclmast SET cstatus = 'I', cldintcode = lcint, cclientname = lcname,
        ncommonclientnumber = lnclient, cmaker = icmaker, dmodifieddate = localtimestamp, cchecker = NULL,
        dverifydate = NULL, dtransmitdate = NULL
      WHERE cldowncode = lcclient AND cfirmnumber = icfirmnumber;
    IF NOT FOUND THEN
      INSERT INTO zensatro.tblldbrokclmast (cldowncode, cfirmnumber, cldintcode, cstatus, cmaker, cclientname,
          ncommonclientnumber, dmodifieddate) VALUES (lcclient, icfirmnumber, lcint, 'I', icmaker, lcname, lnclient, localtimestamp);
    END IF;
  END LOOP;
  oresult := '99Record Saved Successfully';
END $$;
