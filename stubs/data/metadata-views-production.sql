-- Production, water use, licence and project dataset views of the metadata database stand-in,
-- loaded by stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql. Ids 3000-3999. The data are
-- those of stubs/data/oilsands and waterallocations (project 1 Ridge North Mine, 17 Scotford
-- Heights Upgrader). The datasets are searchable (Dataset/Details) but on no site, so the
-- browser's counts stay those of the main seed.

INSERT INTO DATASETS (DATASET_ID, TITLE, ABSTRACT, ORIGINATING_DATA_SOURCE, PROVISION_DATE, DATA_VALIDATOR, DATA_VALIDATED_DATE,
  DATA_PERIOD_START_DATE, IS_SEARCHABLE_FLAG, IS_LARGE_DATASET_FLAG, FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE, REPORTING_SOURCE_ID) VALUES
 (3000, 'Oil Sands Water Use', 'Fresh and brackish water used each year by oil sands projects and industry groups.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Water Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3001, 'Water Use per Barrel of Oil Produced', 'Fresh water used per barrel produced by each oil sands project.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Water Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3002, 'Water Use per Barrel by Grouping', 'Fresh water used per barrel produced, for the projects chosen.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Water Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3003, 'Oil Sands Production by Project', 'Yearly production of each oil sands project.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Energy Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3004, 'Total Oil Sands Production', 'Yearly mining, in situ and upgraded production of the oil sands.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Energy Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3005, 'Water Act Licences of Oil Sands Projects', 'Water Act licences of the active and approved oil sands projects.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Water Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3006, 'Oil Sands Projects', 'Every oil sands project with its latest production, water use and emissions.', 'Oil Sands Information Portal API',
  '2012-05-01 00:00:00', 'Energy Policy Branch', '2012-04-15 00:00:00', '2006-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (3007, 'Water Allocation and Use of Oil Sands Mines', 'Fresh water used by each oil sands mine against its Water Act allocation.', 'Oil Sands Information Portal API; Water Allocations',
  '2012-05-01 00:00:00', 'Water Policy Branch', '2012-04-15 00:00:00', '2003-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1);

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (3000, 'Project', 'SingleProjectFilter', 'FORMFILTER', 'PWF1'),
 (3001, 'Operator', 'OperatorFilter', 'FORMFILTER', 'PWF2'),
 (3002, 'Water Use History', 'OperatorWaterUseHistory', 'CHART', 'PWC1'),
 (3003, 'Water Use per Barrel', 'WaterUsePerOilProduced', 'CHART', 'PWC2'),
 (3004, 'Grouping and Projects', 'WaterUsePerOilProducedFilter', 'FORMFILTER', 'PWF3'),
 (3005, 'Production History', 'YearlyProductionHistory', 'CHART', 'PWC3'),
 (3006, 'Total Production', 'YearlyTotalProduction', 'CHART', 'PWC4'),
 (3007, 'Water Act Licences', 'WaterActLicenses', 'GRIDDIS', 'PWG1'),
 (3008, 'Oil Sands Projects', 'ProjectListing', 'GRIDDIS', 'PWG2'),
 (3009, 'Water Allocation and Use', 'YearlyWaterAllocationAndUse', 'CHART', 'PWC5');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (3000, 3000, 3000, 1, 0), (3001, 3002, 3000, 2, 1),
 (3002, 3000, 3001, 1, 0), (3003, 3003, 3001, 2, 1),
 (3004, 3004, 3002, 1, 0), (3005, 3003, 3002, 2, 1),
 (3006, 3000, 3003, 1, 0), (3007, 3005, 3003, 2, 1),
 (3008, 3006, 3004, 1, 1),
 (3009, 3007, 3005, 1, 0),
 (3010, 3001, 3006, 1, 0), (3011, 3008, 3006, 2, 0),
 (3012, 3009, 3007, 1, 1);

-- The project filters name their set (SingleProjectFilterProvider) and start on the project their
-- chart starts on: all projects for water use, Ridge North Mine for water per barrel and production,
-- Scotford Heights Upgrader for the grouping form.
INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (3000, 3000, 'ProjectSet', 'wateruse'), (3001, 3000, 'ProjectId', '-1'), (3002, 3001, 'ProjectId', '-1'),
 (3003, 3002, 'ProjectSet', 'wateruseintensity'), (3004, 3002, 'ProjectId', '1'), (3005, 3003, 'ProjectId', '1'),
 (3006, 3004, 'Grouping', 'Project'), (3007, 3004, 'Project', '17'), (3008, 3005, 'Grouping', 'Project'), (3009, 3005, 'Project', '17'),
 (3010, 3006, 'ProjectSet', 'production'), (3011, 3006, 'ProjectId', '1'), (3012, 3007, 'ProjectId', '1'),
 (3013, 3010, 'Operator', 'Athabasca Ridge Mining Ltd.');
