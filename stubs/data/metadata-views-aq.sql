-- Air quality archive dataset views of the metadata database stand-in, loaded by
-- stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql (which already holds the AQI views 1
-- and 2 of dataset 1). Ids 1000-1999. Stations and pollutants are those of stubs/data/aqarchive.
-- The two datasets here are searchable (Dataset/Details) but on no site, so the browser's
-- counts stay those of the main seed.

INSERT INTO DATASETS (DATASET_ID, TITLE, ABSTRACT, ORIGINATING_DATA_SOURCE, PROVISION_DATE, DATA_VALIDATOR, DATA_VALIDATED_DATE,
  DATA_PERIOD_START_DATE, IS_SEARCHABLE_FLAG, IS_LARGE_DATASET_FLAG, FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE, REPORTING_SOURCE_ID) VALUES
 (1000, 'Air Pollutant Trends', 'Hourly readings and daily averages of air pollutants by station.', 'CASA Data Warehouse',
  '2012-01-15 00:00:00', 'Air Policy Branch', '2012-01-10 00:00:00', '2000-01-01 00:00:00', 1, 1, 'REPORT', 'HOUR', 3),
 (1001, 'Air Quality Exceedances', 'Counts of readings above the ambient air quality objectives.', 'CASA Data Warehouse',
  '2012-01-15 00:00:00', 'Air Policy Branch', '2012-01-10 00:00:00', '2000-01-01 00:00:00', 1, 0, 'REPORT', 'DAY', 3);

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (1000, 'Pollutant Trend', 'PollutantTrendBarGraph', 'CHART', 'AQ1'),
 (1001, 'Pollutant Daily Averages', 'PollutantDailyAvgGraph', 'CHART', 'AQ2'),
 (1002, 'Pollutants and Stations', 'PollutantsStationsFilter', 'FORMFILTER', 'AQF1'),
 (1003, 'Exceedance Choices', 'ExceedancesFilter', 'FORMFILTER', 'AQF2'),
 (1004, 'Exceedances', 'Exceedances', 'GRIDDIS', 'AQG1');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (1000, 1002, 1000, 1, 0), (1001, 1000, 1000, 2, 1), (1002, 1001, 1000, 3, 1),
 (1003, 1003, 1001, 1, 0), (1004, 1004, 1001, 2, 1);

-- The exceedance filter and grid start from the same choices; the trend charts start empty.
INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (1000, 1003, 'StationID', '1071'), (1001, 1003, 'PollutantID', '42602'), (1002, 1003, 'PollutantID', '42401'), (1003, 1003, 'PeriodID', '1HR'),
 (1004, 1004, 'StationID', '1071'), (1005, 1004, 'PollutantID', '42602'), (1006, 1004, 'PollutantID', '42401'), (1007, 1004, 'PeriodID', '1HR');
