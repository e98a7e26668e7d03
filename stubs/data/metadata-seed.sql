-- Seed rows of the metadata database stand-in (stubs/data/metadata.sqlite, built by
-- stubs/SqlServerStandIn/build-db.sh from 003's Metadata/Schema.sql and this file).
-- The site is the one 001's Web.config names in SiteName ("OSIP"); "OTHER" is a second site whose
-- rows must never show on OSIP. Dates are 'YYYY-MM-DD HH:MM:SS'.

INSERT INTO SITES (SITE_ID, NAME, DESCRIPTION, IS_RELATED_LINKS_VISIBLE, IS_FURTHER_REOURCES_LINKS_VISIBLE) VALUES
 (1, 'OSIP', 'Oil sands information portal', 1, 1),
 (2, 'OTHER', 'Another site sharing the library', 0, 0);

INSERT INTO FILE_TYPE_CODES (FILE_TYPE_CODE, NAME) VALUES
 ('REPORT', 'Interactive Report'), ('STATICREP', 'Static Report'), ('PDF', 'PDF Document'),
 ('PDFS', 'PDF Documents'), ('WEBSITE', 'Website');

INSERT INTO UPDATE_FREQUENCY_CODES (UPDATE_FREQUENCY_CODE, NAME) VALUES
 ('HOUR', 'Hourly'), ('DAY', 'Daily'), ('MON', 'Monthly'), ('YEAR', 'Yearly'), ('NONE', 'Not updated');

-- An 8x8 teal PNG.
INSERT INTO PARTNER_LOGOS_ICONS (PARTNER_LOGOS_ICONS_ID, IMAGE_NAME, IMAGE_DESCRIPTION, IMAGE_DATA, IMAGE_ALT, IMAGE_TYPE, MIME_TYPE) VALUES
 (1, 'partner.png', 'Partner logo', X'89504E470D0A1A0A0000000D49484452000000080000000808020000004B6D29DC000000104944415478DA636088EBC28E8696040087923A011172A6050000000049454E44AE426082', 'Partner', 1, 'image/png');

INSERT INTO REPORTING_SOURCES (REPORTING_SOURCE_ID, NAME, PARTNER_LOGOS_ICONS_ID) VALUES
 (1, 'Alberta Environment', 1), (2, 'Environment Canada', NULL),
 (3, 'Wood Buffalo Environmental Association', NULL), (4, 'Other Site Agency', NULL);
INSERT INTO REPORTING_SOURCE_SITES_X_REFS (REPORTING_SOURCE_ID, SITE_ID) VALUES (1, 1), (2, 1), (3, 1), (4, 2);

INSERT INTO CATEGORY_CODES (CATEGORY_CODE_ID, CATEGORY_CODE, NAME) VALUES
 (1, 'AIR', 'Air'), (2, 'WATER', 'Water'), (3, 'LAND', 'Land'), (4, 'GHG', 'Climate Change'), (5, 'BIO', 'Biodiversity');
INSERT INTO CATEGORY_CODE_SITES_X_REFS (CATEGORY_CODE, SITE_ID) VALUES
 ('AIR', 1), ('WATER', 1), ('LAND', 1), ('GHG', 1), ('BIO', 2);

INSERT INTO REGION_CODES (REGION_CODE, NAME) VALUES
 ('ATH', 'Athabasca'), ('CL', 'Cold Lake'), ('PR', 'Peace River'), ('AB', 'Alberta');
INSERT INTO REGION_CODE_SITES_X_REFS (REGION_CODE, SITE_ID) VALUES ('ATH', 1), ('CL', 1), ('PR', 1), ('AB', 2);

INSERT INTO MUNICIPAL_AREA_CODES (MUNICIPAL_AREA_CODE, NAME, STATUS, LEGAL_NAME) VALUES
 ('WB', 'Wood Buffalo', 'Specialized Municipality', 'Regional Municipality of Wood Buffalo'),
 ('LLB', 'Lac La Biche', 'County', 'Lac La Biche County');

INSERT INTO SETS (SET_NUMBER, NAME) VALUES
 ('A3', 'Air quality by station'), ('WA5', 'Water quantity by station'), ('WA6', 'Water quality site conditions'),
 ('WA9', 'Aggregate water quality (old number)'), ('WA10', 'Water quality by station'),
 ('WA15', 'Aggregate water quality'), ('P1', 'Monitoring plan'), ('P2', 'Annual reports'),
 ('W1', 'Map viewer'), ('S1', 'Production summary'), ('N1', 'Withdrawn');

-- Datasets of every file type the site handles; 16 is not searchable, 17 belongs to OTHER only.
INSERT INTO DATASETS (DATASET_ID, TITLE, ABSTRACT, ORIGINATING_DATA_SOURCE, PROVISION_DATE, CREATION_DATE, PUBLICATION_DATE,
  DATA_VALIDATOR, DATA_VALIDATED_DATE, DATA_PERIOD_START_DATE, DATA_PERIOD_END_DATE, USAGE_CONSIDERATIONS,
  REPORTING_SOURCE_NUMBER, URL, SET_NUMBER, IS_SEARCHABLE_FLAG, IS_LARGE_DATASET_FLAG, FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE, REPORTING_SOURCE_ID) VALUES
 (1, 'Air Quality Index - Fort McKay', 'Hourly air quality index at the Fort McKay station.', 'CASA Data Warehouse', '2012-01-15 00:00:00', '2011-12-01 00:00:00', '2012-01-20 00:00:00',
  'Air Policy Branch', '2012-01-10 00:00:00', '2000-01-01 00:00:00', NULL, 'Provisional hourly values.', 'FMK', NULL, 'A3', 1, 1, 'REPORT', 'HOUR', 3),
 (2, 'Air Quality Index - Fort McMurray', 'Hourly air quality index at the Fort McMurray station.', 'CASA Data Warehouse', '2012-01-15 00:00:00', NULL, NULL,
  'Air Policy Branch', '2012-01-10 00:00:00', '2001-01-01 00:00:00', NULL, NULL, 'FMM', NULL, 'A3', 1, 1, 'REPORT', 'HOUR', 3),
 (3, 'Air Quality Index - Anzac', 'Hourly air quality index at the Anzac station.', 'CASA Data Warehouse', '2012-01-15 00:00:00', NULL, NULL,
  'Air Policy Branch', '2012-01-10 00:00:00', '2008-01-01 00:00:00', '2011-12-31 00:00:00', NULL, 'ANZ', NULL, 'A3', 1, 0, 'REPORT', 'HOUR', 3),
 (4, 'River Flow - Athabasca River below Fort McMurray', 'Water level and discharge.', 'Water Survey of Canada', '2012-02-01 00:00:00', NULL, NULL,
  'Water Survey', '2012-02-01 00:00:00', '1990-01-01 00:00:00', NULL, NULL, 'S101', NULL, 'WA5', 1, 1, 'REPORT', 'DAY', 2),
 (5, 'River Flow - Clearwater River', 'Water level and discharge.', 'Water Survey of Canada', '2012-02-01 00:00:00', NULL, NULL,
  'Water Survey', '2012-02-01 00:00:00', '1995-01-01 00:00:00', NULL, NULL, 'S102', NULL, 'WA5', 1, 1, 'REPORT', 'DAY', 2),
 (6, 'Lake Site Conditions - Gregoire Lake', 'Lake water quality site conditions.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '2005-01-01 00:00:00', '2010-12-31 00:00:00', NULL, 'GL', NULL, 'WA6', 1, 0, 'REPORT', 'YEAR', 1),
 (7, 'Lake Site Conditions - Kearl Lake', 'Lake water quality site conditions.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '2006-01-01 00:00:00', '2009-12-31 00:00:00', NULL, 'KL', NULL, 'WA6', 1, 0, 'REPORT', 'YEAR', 1),
 (8, 'Water Quality - Athabasca River at Old Fort', 'River water quality variables by station.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '1987-01-01 00:00:00', NULL, NULL, 'AB07DD0010', NULL, 'WA10', 1, 0, 'REPORT', 'MON', 1),
 (9, 'Water Quality - Athabasca River at Embarras', 'River water quality variables by station.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '1987-01-01 00:00:00', NULL, NULL, 'AB07DD0105', NULL, 'WA10', 1, 0, 'REPORT', 'MON', 1),
 (10, 'Water Quality Index - Athabasca River at Old Fort', 'Aggregate water quality index.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '2000-01-01 00:00:00', NULL, NULL, 'AB07DD0010', NULL, 'WA15', 1, 0, 'REPORT', 'YEAR', 1),
 (11, 'Water Quality Index - Clearwater River', 'Aggregate water quality index.', 'Alberta Environment', '2012-03-01 00:00:00', NULL, NULL,
  'Water Policy Branch', '2012-03-01 00:00:00', '2000-01-01 00:00:00', NULL, NULL, 'AB07CC0030', NULL, 'WA15', 1, 0, 'REPORT', 'YEAR', 1),
 (12, 'Joint Oil Sands Monitoring Plan', 'The monitoring plan for the oil sands region.', 'Environment Canada', '2012-02-03 00:00:00', NULL, '2012-02-03 00:00:00',
  'Monitoring Office', '2012-02-03 00:00:00', '2012-01-01 00:00:00', '2015-12-31 00:00:00', NULL, NULL, 'http://127.0.0.1:8001/Content/docs/plan.pdf', 'P1', 1, 0, 'PDF', 'NONE', 2),
 (13, 'Annual Land Reclamation Reports', 'Reclamation progress reports of the operators.', 'Alberta Environment', '2011-06-01 00:00:00', NULL, NULL,
  'Land Branch', '2011-06-01 00:00:00', '2004-01-01 00:00:00', '2010-12-31 00:00:00', NULL, NULL, 'Content/docs/reclamation', 'P2', 1, 0, 'PDFS', 'YEAR', 1),
 (14, 'Oil Sands Map Viewer', 'Interactive map of oil sands projects.', 'Alberta Environment', '2012-01-01 00:00:00', NULL, NULL,
  'Map Branch', '2012-01-01 00:00:00', '2009-01-01 00:00:00', NULL, NULL, NULL, 'http://127.0.0.1:8002/', 'W1', 1, 0, 'WEBSITE', 'DAY', 1),
 (15, 'Greenhouse Gas Emissions Summary', 'Yearly greenhouse gas emissions of oil sands facilities.', 'Alberta Environment', '2011-10-01 00:00:00', NULL, NULL,
  'Climate Branch', '2011-10-01 00:00:00', '2003-01-01 00:00:00', '2010-12-31 00:00:00', NULL, NULL, NULL, 'S1', 1, 0, 'STATICREP', 'YEAR', 1),
 (16, 'Withdrawn Emissions Inventory', 'No longer published.', 'Alberta Environment', '2010-01-01 00:00:00', NULL, NULL,
  'Climate Branch', '2010-01-01 00:00:00', '2000-01-01 00:00:00', '2005-12-31 00:00:00', NULL, NULL, NULL, 'N1', 0, 0, 'REPORT', 'NONE', 1),
 (17, 'Caribou Range Survey', 'Shown on another site only.', 'Other Site Agency', '2010-01-01 00:00:00', NULL, NULL,
  'Wildlife Branch', '2010-01-01 00:00:00', '2000-01-01 00:00:00', NULL, NULL, NULL, NULL, NULL, 1, 0, 'REPORT', 'YEAR', 4);

INSERT INTO DATASETS_SITES_X_REFS (DATASET_ID, SITE_ID) VALUES
 (1, 1), (2, 1), (3, 1), (4, 1), (5, 1), (6, 1), (7, 1), (8, 1), (9, 1), (10, 1), (11, 1), (12, 1), (13, 1), (14, 1), (15, 1), (16, 1), (17, 2);

INSERT INTO DATASET_CATEGORIES (CATEGORY_CODE, DATASET_ID) VALUES
 ('AIR', 1), ('AIR', 2), ('AIR', 3), ('WATER', 4), ('WATER', 5), ('WATER', 6), ('WATER', 7), ('WATER', 8), ('WATER', 9),
 ('WATER', 10), ('WATER', 11), ('AIR', 12), ('WATER', 12), ('LAND', 12), ('LAND', 13), ('LAND', 14), ('GHG', 15), ('GHG', 16), ('BIO', 17);

INSERT INTO DATASETS_REGION_CODES_X_REFS (REGION_CODE, DATASET_ID) VALUES
 ('ATH', 1), ('ATH', 2), ('ATH', 3), ('ATH', 4), ('ATH', 5), ('ATH', 6), ('ATH', 7), ('ATH', 8), ('ATH', 9), ('ATH', 10),
 ('ATH', 11), ('ATH', 12), ('CL', 12), ('PR', 12), ('ATH', 13), ('CL', 13), ('ATH', 14), ('CL', 14), ('PR', 14), ('ATH', 15), ('AB', 17);

INSERT INTO DATASETS_MUNICIPAL_AREA_CODES_X_REFS (MUNICIPAL_AREA_CODE, DATASET_ID) VALUES
 ('WB', 1), ('WB', 2), ('WB', 3), ('WB', 4), ('WB', 8), ('LLB', 6), ('WB', 12), ('LLB', 12);

INSERT INTO KEYWORDS (KEYWORD_ID, NAME) VALUES
 (1, 'Air Quality Index'), (2, 'Ozone'), (3, 'Nitrogen Dioxide'), (4, 'River Flow'), (5, 'Water Quality'),
 (6, 'Lakes'), (7, 'Monitoring'), (8, 'Reclamation'), (9, 'Greenhouse Gas'), (10, 'Maps');
INSERT INTO DATASETS_KEYWORDS_X_REFS (KEYWORD_ID, DATASET_ID) VALUES
 (1, 1), (2, 1), (3, 1), (1, 2), (2, 2), (1, 3), (4, 4), (4, 5), (5, 6), (6, 6), (5, 7), (6, 7), (5, 8), (5, 9),
 (5, 10), (5, 11), (7, 12), (5, 12), (8, 13), (10, 14), (9, 15), (9, 16), (7, 17);

INSERT INTO LINKS (LINK_ID, NAME, URL) VALUES
 (1, 'Air quality objectives', 'http://127.0.0.1:8001/Content/docs/objectives.html'),
 (2, 'Station map', 'http://127.0.0.1:8002/'),
 (3, NULL, 'http://127.0.0.1:8001/Browser');
INSERT INTO DATASETS_LINKS_X_REFS (LINK_ID, DATASET_ID) VALUES (1, 1), (2, 1), (1, 2), (2, 4), (3, 12);

INSERT INTO RELATED_DATASETS (DATASET_ID, RELATED_DATASET_ID, NAME, URL) VALUES
 (1, 2, 'Air Quality Index - Fort McMurray', '/Dataset/Details/2'),
 (1, 12, 'Joint Oil Sands Monitoring Plan', '/Dataset/Details/12'),
 (4, 5, 'River Flow - Clearwater River', '/Dataset/Details/5');

INSERT INTO DATASETS_PARTNER_LOGOS_ICONS_X_REFS (PARTNER_LOGOS_ICONS_ID, DATASET_ID) VALUES (1, 1), (1, 12);

INSERT INTO DATASETS_ATTACHMENTS (DATASET_ID, ATTACHMENT_TITLE, ATTACHMENT_NAME, ATTACHMENT_TYPE, ATTACHMENT_SIZE, MIME_TYPE) VALUES
 (12, 'Plan summary', 'plan-summary.pdf', 'PDF', 1024, 'application/pdf');

INSERT INTO VIEW_TYPE_CODES (VIEW_TYPE_CODE, NAME) VALUES
 ('CHART', 'Chart'), ('GRIDDIS', 'Grid'), ('DOWNLOAD', 'Download'), ('FORMFILTER', 'Form Filter'), ('PDFDOWN', 'PDF Download');

-- ---------------------------------------------------------------------------------------------
-- Views, dataset views and view filters. VIEW_ID / DATASET_VIEW_ID / VIEW_FILTER_ID ranges:
-- 1-99 here; each data area below adds its rows in its own section and range.
-- The station view filters read by Dataset/DetailsRedirect: A3 on CasaStationID and StationID,
-- WA5/WA6 on SensorID and StationID, WA9/WA10 on StationNo (WA15 narrows on the dataset's
-- REPORTING_SOURCE_NUMBER instead).
INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (1, 'Air Quality Index History', 'AQIAggregateStationHistory', 'CHART', 'C1'),
 (2, 'Air Quality Index Measurements', 'AQIStationHistory', 'GRIDDIS', 'G1'),
 (3, 'Water Quantity Measurements', 'WaterQuantityMeasurements', 'GRIDDIS', 'G2'),
 (4, 'Water Quality Variables', 'WaterQualityVariableData', 'CHART', 'C2');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (1, 1, 1, 1, 1), (2, 2, 1, 2, 0), (3, 1, 2, 1, 1), (4, 1, 3, 1, 1),
 (5, 3, 4, 1, 0), (6, 3, 5, 1, 0), (7, 4, 6, 1, 0), (8, 4, 7, 1, 0), (9, 4, 8, 1, 0), (10, 4, 9, 1, 0);

INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (1, 1, 'CasaStationID', '1071'), (2, 2, 'CasaStationID', '1071'), (3, 3, 'CasaStationID', '1065'), (4, 4, 'StationID', '90'),
 (5, 5, 'SensorID', '101'), (6, 6, 'SensorID', '102'), (7, 7, 'StationID', 'L1'), (8, 8, 'StationID', 'L2'),
 (9, 9, 'StationNo', 'AB07DD0010'), (10, 10, 'StationNo', 'AB07DD0105');

-- Air quality archive views (VIEW_ID etc. 100-199)

-- GHG and emissions views (200-299)

-- Production and water use views (300-399)

-- Land reclamation and enforcement views (400-499)

-- Water views (500-599)
