-- Procedures: Oracle's OUT arguments are OUT arguments here; a SYS_REFCURSOR is a refcursor that
-- the stand-in fetches. Packages (owner.package.procedure) are schemas named after the package.

-- The menu rows of an operator, with "OK" as the status the callers read first.
CREATE PROCEDURE zensatro.sp_getmenu(OUT p_result varchar, IN p_operator varchar, OUT p_menu refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN p_menu FOR
    SELECT coperator, ccontrolname, ccaptionprompt, nmenuindex, cmenulevel
    FROM zensatro.tblmenu WHERE upper(trim(coperator)) = upper(trim(p_operator)) AND crestrict = 'N'
    ORDER BY nmenuindex;
  p_result := 'OK';
END $$;
