-- Sample report of module BEZUG: the ticked objects. @bezugliegid holds the LIEGIDs of ticked
-- ObjID 000 rows ('12,13'), @bezugobjid the LIEGID-OBJID pairs of the others ('12-004,...').
SELECT @FunktionBericht AS Funktion, l.LIEGID, l.OBJID, l.Wirtschaftskoerper, l.Objektbezeichnung, l.Eigentuemer, l.Objekttyp
FROM T_LIEGENSCHAFTEN l
WHERE (l.OBJID = '000' AND ',' || replace(@bezugliegid, '''', '') || ',' LIKE '%,' || l.LIEGID || ',%')
   OR ',' || replace(@bezugobjid, '''', '') || ',' LIKE '%,' || l.LIEGID || '-' || l.OBJID || ',%'
ORDER BY l.LIEGID, l.OBJID;
