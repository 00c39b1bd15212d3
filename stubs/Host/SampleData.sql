-- Sample rows for the host example's database (the schema comes from src/Schema.sql).
INSERT INTO T_BEZUGSGROESSEN_BEREICHE (ID, Bereich, ColorCode) VALUES
    (1, 'Technik', -5383962), (2, 'Nutzung', -7278960), (3, 'Energie', -989556);
INSERT INTO T_BEZUGSGROESSEN (AutoID, Bezugsgroesse, Typ, BereichID, Anmerkung) VALUES
    (1, 'Heizungsart', 'text', 1, 'Art der Wärmeerzeugung'),
    (2, 'Aufzug', 'boolean', 1, 'Personenaufzug vorhanden'),
    (3, 'Nutzfläche m²', 'text', 2, 'Nutzfläche laut Plan'),
    (4, 'Denkmalschutz', 'boolean', 2, NULL),
    (5, 'Photovoltaik', 'boolean', 3, 'Anlage auf dem Dach');
INSERT INTO T_LIEGENSCHAFTEN (LIEGID, OBJID, Wirtschaftskoerper, Objektbezeichnung, Eigentuemer, Objekttyp) VALUES
    ('12', '000', 'WK Nord', 'Amtshaus Hauptplatz', 'Stadt', 'Liegenschaft'),
    ('12', '004', 'WK Nord', 'Amtshaus Nebengebäude', 'Stadt', 'Gebäude'),
    ('12', '007', 'WK Nord', 'Amtshaus Garage', 'Stadt', 'Gebäude'),
    ('13', '000', 'WK Süd', 'Schule Bahnstraße', 'Land', 'Liegenschaft'),
    ('13', '001', 'WK Süd', 'Schule Turnsaal', 'Land', 'Gebäude'),
    ('20', '000', 'WK West', 'Bauhof', 'Stadt', 'Liegenschaft');
INSERT INTO T_BEZUGSGROESSEN_ZUWEISUNGEN (LIEGID, OBJID, BezugsRefID, Eingabewert, Anmerkung, DateFrom, DateTo) VALUES
    ('12', '000', 1, 'Gas', 'Kessel 1998', date('now', 'start of year', '-1 year'), date('now', 'start of year', '+6 months', '-1 day')),
    ('12', '000', 1, 'Fernwärme', 'Umstellung', date('now', 'start of year', '+6 months'), NULL),
    ('12', '000', 4, 'True', 'Bescheid', date('now', 'start of year', '-5 years'), NULL),
    ('12', '004', 3, '850', NULL, date('now', 'start of year'), NULL),
    ('12', '004', 2, 'True', NULL, date('now', 'start of year'), NULL),
    ('13', '000', 5, 'False', 'geplant', date('now', 'start of year'), NULL),
    ('13', '001', 1, 'Öl', NULL, date('now', 'start of year', '-2 years'), NULL);
INSERT INTO T_DOC_SCHLAGWORT (Schlagwort, Unterscheidung, Systemschlagwort) VALUES
    ('Instandhaltung', 'Bezugsgroesse', 0),
    ('Flächenmanagement', 'Bezugsgroesse', NULL),
    ('Systemauswertung', 'Bezugsgroesse', 1),
    ('Vertrag', 'Dokument', 0);
