-- Card-stock layouts, loaded by the Jet OLE DB stand-in (stubs/JetOleDb) in place of BusinessCardLayouts.mdb.
-- Sizes, margins and pitch are in inches (pageLayoutsUS) or millimetres (pageLayoutsMetric); pitch is
-- the distance from one card's edge to the same edge of the next card.
CREATE TABLE pageLayoutsUS (manufacturerName TEXT, productSKU TEXT, description TEXT, paperType TEXT, printerType TEXT,
  numberAcross INTEGER, numberDown INTEGER, cardWidth REAL, cardHeight REAL, topMargin REAL, leftMargin REAL,
  horizontalPitch REAL, verticalPitch REAL, orientation TEXT);
CREATE TABLE pageLayoutsMetric (manufacturerName TEXT, productSKU TEXT, description TEXT, paperType TEXT, printerType TEXT,
  numberAcross INTEGER, numberDown INTEGER, cardWidth REAL, cardHeight REAL, topMargin REAL, leftMargin REAL,
  horizontalPitch REAL, verticalPitch REAL, orientation TEXT);
CREATE TABLE pageLayoutsCustom (manufacturerName TEXT, productSKU TEXT, description TEXT, paperType TEXT, printerType TEXT,
  numberAcross INTEGER, numberDown INTEGER, cardWidth REAL, cardHeight REAL, topMargin REAL, leftMargin REAL,
  horizontalPitch REAL, verticalPitch REAL, orientation TEXT);

INSERT INTO pageLayoutsUS VALUES ('Avery', '8371', 'Ink Jet Business Cards, White', 'Letter', 'Ink Jet', 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('Avery', '5371', 'Laser Business Cards, White', 'Letter', 'Laser', 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('Avery', '8869', 'Clean Edge Business Cards, White', 'Letter', 'Ink Jet', 2, 4, 3.5, 2, 1.25, 0.5, 4.0, 2.25, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('IdeaArt', 'BC-10', 'Business Cards, 10 per sheet', 'Letter', NULL, 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('Maaco', 'MC-2520', 'Micro-perforated Business Cards', 'Letter', 'Laser', 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('PaperDirect', 'BC1001', 'Business Cards, Bright White', 'Letter', NULL, 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Portrait');
INSERT INTO pageLayoutsUS VALUES ('PaperDirect', 'BC1002', 'Vertical Business Cards', 'Letter', NULL, 2, 5, 3.5, 2, 0.5, 0.75, 3.5, 2, 'Landscape');

INSERT INTO pageLayoutsMetric VALUES ('Apli', '10608', 'Tarjetas de visita', 'A4', NULL, 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Avery', 'C32011', 'Business Cards, Ink Jet', 'A4', 'Ink Jet', 2, 5, 85, 54, 13.5, 15, 95, 54, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Canson', '200001', 'Cartes de visite', 'A4', NULL, 2, 5, 85, 54, 13.5, 15, 95, 54, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Data Becker', '300620', 'Visitenkarten', 'A4', NULL, 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Decadry', 'DPC-3001', 'Business Cards, Smooth Edge', 'A4', 'Laser', 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Formtec', 'IJB-110', 'Business Cards', 'A4', 'Ink Jet', 2, 5, 90, 50, 23.5, 10, 100, 50, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Herlitz', '8770207', 'Visitenkarten', 'A4', NULL, 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Herma', '4384', 'Visitenkarten', 'A4', NULL, 2, 5, 85, 54, 13.5, 15, 95, 54, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('MicroApplication', '5062', 'Cartes de visite', 'A4', NULL, 2, 5, 85, 54, 13.5, 15, 95, 54, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Sigel', 'DP839', 'Visitenkarten, glatte Kanten', 'A4', 'Ink Jet', 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');
INSERT INTO pageLayoutsMetric VALUES ('Sigel', 'LP790', 'Visitenkarten, Laser', 'A4', 'Laser', 2, 5, 85, 55, 11, 15, 95, 55, 'Portrait');

INSERT INTO pageLayoutsCustom VALUES ('Custom', 'Wide Margins', 'Custom', 'Letter', NULL, 2, 4, 3.5, 2, 1, 0.5, 4, 2.25, 'Portrait');
