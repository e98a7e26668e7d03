-- Land reclamation and enforcement dataset views of the metadata database stand-in, loaded by
-- stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql. Ids 4000-4999. The data are those of
-- stubs/data/landreclamation and enforcements. GD8, C17 (land impact by project) and GD9, C18 (by
-- year) are the numbers 002's land impacts lightbox embeds (GridByNumber, ChartByNumber with Unit,
-- Width and Height). The datasets are searchable (Dataset/Details) but on no site, so the
-- browser's counts stay those of the main seed.

INSERT INTO DATASETS (DATASET_ID, TITLE, ABSTRACT, ORIGINATING_DATA_SOURCE, PROVISION_DATE, DATA_VALIDATOR, DATA_VALIDATED_DATE,
  DATA_PERIOD_START_DATE, IS_SEARCHABLE_FLAG, IS_LARGE_DATASET_FLAG, FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE, REPORTING_SOURCE_ID) VALUES
 (4000, 'Land Impact by Project', 'Footprint, disturbed and reclaimed land of each oil sands mine in the latest report year.', 'Oil Sands Land Reclamation Reporting',
  '2012-05-01 00:00:00', 'Land Branch', '2012-04-15 00:00:00', '1987-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (4001, 'Land Impact by Year', 'Footprint, disturbed and reclaimed land of all oil sands mines by report year.', 'Oil Sands Land Reclamation Reporting',
  '2012-05-01 00:00:00', 'Land Branch', '2012-04-15 00:00:00', '1987-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (4002, 'Historical Land Disturbance and Reclamation', 'Disturbed, reclaimed and certified land of each oil sands mine since 1987.', 'Oil Sands Land Reclamation Reporting',
  '2012-05-01 00:00:00', 'Land Branch', '2012-04-15 00:00:00', '1987-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (4003, 'Permanent Land Reclamation', 'Land considered permanently reclaimed, by project, report year and age of reclamation.', 'Oil Sands Land Reclamation Reporting',
  '2012-05-01 00:00:00', 'Land Branch', '2012-04-15 00:00:00', '1987-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (4004, 'Reclamation Security Fund Contributions', 'Cumulative contributions of the mine groups to the reclamation security fund.', 'Oil Sands Land Reclamation Reporting',
  '2012-05-01 00:00:00', 'Land Branch', '2012-04-15 00:00:00', '2000-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (4005, 'Enforcement Actions in the Oil Sands Area', 'Environmental enforcement actions in the oil sands municipalities.', 'Environmental Enforcement Reporting',
  '2012-05-01 00:00:00', 'Compliance Branch', '2012-04-15 00:00:00', '2000-01-01 00:00:00', 1, 0, 'REPORT', 'DAY', 1),
 (4006, 'Enforcement Actions - Athabasca Ridge Mining Ltd.', 'Environmental enforcement actions against one accountable party in the oil sands area.', 'Environmental Enforcement Reporting',
  '2012-05-01 00:00:00', 'Compliance Branch', '2012-04-15 00:00:00', '2000-01-01 00:00:00', 1, 0, 'REPORT', 'DAY', 1);

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (4000, 'Land Impact by Project', 'CurrentReclamationSummary', 'GRIDDIS', 'GD8'),
 (4001, 'Land Impact by Project', 'CurrentReclamationSummary', 'CHART', 'C17'),
 (4002, 'Land Impact by Year', 'YearlyOilSandsImpactSummary', 'GRIDDIS', 'GD9'),
 (4003, 'Land Impact by Year', 'YearlyOilSandsImpactSummary', 'CHART', 'C18'),
 (4004, 'Area Unit', 'LandUnitFilter', 'FORMFILTER', 'LRF1'),
 (4005, 'Disturbance and Reclamation by Project', 'HistoricalRecSummary', 'GRIDDIS', 'LRG1'),
 (4006, 'Disturbance and Reclamation by Year', 'YearlyHistoricalRecSummary', 'CHART', 'LRC1'),
 (4007, 'Permanent Reclamation by Project', 'PermanentReclamation', 'GRIDDIS', 'LRG2'),
 (4008, 'Permanent Reclamation by Year', 'YearlyPermanentReclamation', 'CHART', 'LRC2'),
 (4009, 'Security Fund Contributions', 'CumulativeSecurityFundContributions', 'CHART', 'LRC3'),
 (4010, 'Enforcement Actions', 'PartyEnforcements', 'GRIDDIS', 'ENG1');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (4000, 4004, 4000, 1, 0), (4001, 4001, 4000, 2, 1), (4002, 4000, 4000, 3, 1),
 (4003, 4004, 4001, 1, 0), (4004, 4003, 4001, 2, 1), (4005, 4002, 4001, 3, 1),
 (4006, 4006, 4002, 1, 1), (4007, 4005, 4002, 2, 0),
 (4008, 4008, 4003, 1, 1), (4009, 4007, 4003, 2, 0),
 (4010, 4009, 4004, 1, 1),
 (4011, 4010, 4005, 1, 0),
 (4012, 4010, 4006, 1, 0);

-- The land impact views start in hectares; the second enforcement dataset names its party.
INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (4000, 4000, 'Unit', '1'), (4001, 4001, 'Unit', '1'), (4002, 4002, 'Unit', '1'),
 (4003, 4003, 'Unit', '1'), (4004, 4004, 'Unit', '1'), (4005, 4005, 'Unit', '1'),
 (4006, 4012, 'PartyName', 'Athabasca Ridge Mining Ltd.');
