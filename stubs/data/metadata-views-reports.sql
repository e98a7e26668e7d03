-- Download (PDF and Excel report) dataset views of the metadata database stand-in, loaded by
-- stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql. Ids 6000-6999. Each DOWNLOAD view is
-- rendered from 001's Views/Dataset/Reports/<ControlName>.rdlc with its ReportProperties.xml entry;
-- the file is named after the view (TotalProduction: after the project). The views hang on the
-- datasets of the other areas, with the filters of their grids and no Page, so the paged providers
-- return the full set: 3004 total production (metadata-views-production.sql), 1 and 2 AQI at
-- Fort McKay and Athabasca Valley (CASA stations 1071, 1065), 4 and 5 river flow (water quantity station,
-- sensor 101, 102, parameter 47 as in metadata-views-water.sql), 4005 and 4006 enforcement actions
-- (metadata-views-land.sql). Dataset 3 (Anzac) names no CASA station: its download takes the
-- station from the URL (Details passes its query string on to the download links).

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (6000, 'Total Oil Sands Production', 'TotalProduction', 'DOWNLOAD', 'DL1'),
 (6001, 'Air Quality Index Measurements', 'AQIStationHistory', 'DOWNLOAD', 'DL2'),
 (6002, 'Water Quantity Measurements', 'WaterQuantityMeasurements', 'DOWNLOAD', 'DL3'),
 (6003, 'Enforcement Actions', 'PartyEnforcements', 'DOWNLOAD', 'DL4');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (6000, 6000, 3004, 9, 0),
 (6001, 6001, 1, 9, 0), (6002, 6001, 2, 9, 0), (6003, 6001, 3, 9, 0),
 (6004, 6002, 4, 9, 0), (6005, 6002, 5, 9, 0),
 (6006, 6003, 4005, 9, 0), (6007, 6003, 4006, 9, 0);

INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (6000, 6001, 'CasaStationID', '1071'), (6001, 6002, 'CasaStationID', '1065'),
 (6002, 6004, 'StationID', '101'), (6003, 6004, 'ParameterID', '47'), (6004, 6004, 'SensorID', '101'),
 (6005, 6005, 'StationID', '102'), (6006, 6005, 'ParameterID', '47'), (6007, 6005, 'SensorID', '102'),
 (6008, 6007, 'PartyName', 'Athabasca Ridge Mining Ltd.');
