-- Reports > FATCA Report and Reports > Form Flow (frmcomrpt): the function and table their own plain
-- SQL (clsReport.9.vb's ComRptutiFATCA, clsReports.vb's ComRptUti4) names and no other file holds.

-- A holder's KRA address record (nholder 1 to 3) also keeps the holder's name, residence phone and place of birth.
ALTER TABLE zensatro.tblccmkraclcorradd ADD COLUMN IF NOT EXISTS cclientname varchar(4000),
    ADD COLUMN IF NOT EXISTS cresidenceisd varchar(4000), ADD COLUMN IF NOT EXISTS cresidencestd varchar(4000),
    ADD COLUMN IF NOT EXISTS cresnumber varchar(4000), ADD COLUMN IF NOT EXISTS cplaceofbirth varchar(4000);

-- One field of a client's holder, as the reports alias it: 1 its residence ISD code (cfhisdnumber), 2 its STD code,
-- 3 its place of birth (cfhbirthplace), 4 its residence number, 5 its name (cshclientname); null without that holder.
CREATE OR REPLACE FUNCTION zensatro.fn_utikradetails(p_nclient numeric, p_nholder integer, p_nfield integer)
RETURNS varchar LANGUAGE sql STABLE AS $$
  SELECT CASE p_nfield WHEN 1 THEN cresidenceisd WHEN 2 THEN cresidencestd WHEN 3 THEN cplaceofbirth
                       WHEN 4 THEN cresnumber WHEN 5 THEN cclientname END
    FROM zensatro.tblccmkraclcorradd WHERE ncommonclientnumber = p_nclient AND nholder = p_nholder LIMIT 1
$$;

-- A UTI client's rejections, numbered 1, 2, ... (ntransactionno): the date, the reason given and the date the form
-- came back (drrdate, empty while it is out).
CREATE TABLE IF NOT EXISTS zensatro.tblutispecificrej (ncommonclientnumber numeric, ntransactionno numeric,
    drejectiondate date, cspecialcomment varchar(4000), drrdate date);
