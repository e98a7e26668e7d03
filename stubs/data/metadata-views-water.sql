-- Water quality and water quantity dataset views of the metadata database stand-in, loaded by
-- stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql. Ids 5000-5999. They hang on the
-- water datasets of the main seed, so that Dataset/DetailsRedirect reaches them: WA5 (datasets
-- 4, 5) on SensorID/StationID, WA6 (6, 7) on StationID, WA10 (8, 9) on StationNo, WA9/WA15 (10, 11)
-- on the datasets' REPORTING_SOURCE_NUMBER. The main seed's views 3 (Grids/WaterQuantityMeasurements)
-- and 4 (Charts/WaterQualityVariableData) get here the further filters their providers need.
-- Stations, sensors and parameters are those of stubs/data/waterquantity (Id: station 101 Athabasca
-- below Fort McMurray, 102 Muskeg; sensor Id = its station's Id; parameter 47 Water Flow) and
-- stubs/data/waterquality (StationNo).

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (5000, 'Daily Average Flow', 'WaterQuantityDailyAverage', 'CHART', 'WQN1'),
 (5001, 'Water Quality Variable', 'WaterQualityVariableFilter', 'FORMFILTER', 'WQLF1'),
 (5002, 'Water Quality Indices', 'WaterQualityIndexFilter', 'FORMFILTER', 'WQLF2'),
 (5003, 'Water Quality Index History', 'WaterQualityIndexHistory', 'CHART', 'WQL1');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (5000, 5000, 4, 2, 1), (5001, 5000, 5, 2, 1),
 (5002, 5001, 6, 2, 0), (5003, 5001, 7, 2, 0), (5004, 5001, 8, 2, 0), (5005, 5001, 9, 2, 0),
 (5006, 5002, 10, 1, 0), (5007, 5003, 10, 2, 1), (5008, 5002, 11, 1, 0), (5009, 5003, 11, 2, 1);

INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 -- main seed dataset views 5, 6 (measurements grid; SensorID there)
 (5000, 5, 'StationID', '101'), (5001, 5, 'ParameterID', '47'),
 (5002, 6, 'StationID', '102'), (5003, 6, 'ParameterID', '47'),
 -- daily averages
 (5004, 5000, 'StationID', '101'), (5005, 5000, 'ParameterID', '47'), (5006, 5000, 'SensorID', '101'),
 (5007, 5001, 'StationID', '102'), (5008, 5001, 'ParameterID', '47'), (5009, 5001, 'SensorID', '102'),
 -- main seed dataset views 7, 8 (lakes Gregoire and Kearl; StationID L1/L2 there), 9, 10 (rivers; StationNo there)
 (5010, 7, 'StationType', 'lake'), (5011, 7, 'StationNo', 'AB07DB0120'),
 (5012, 8, 'StationType', 'lake'), (5013, 8, 'StationNo', 'AB07DA0950'),
 (5014, 9, 'StationType', 'river'), (5015, 10, 'StationType', 'river'),
 -- variable forms
 (5016, 5002, 'StationType', 'lake'), (5017, 5003, 'StationType', 'lake'),
 (5018, 5004, 'StationType', 'river'), (5019, 5005, 'StationType', 'river'),
 -- index history of AB07DD0010 (dataset 10) and AB07CC0030 (dataset 11)
 (5020, 5007, 'StationNo', 'AB07DD0010'), (5021, 5009, 'StationNo', 'AB07CC0030');
