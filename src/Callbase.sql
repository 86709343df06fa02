-- Callbase.dat, the database Voice 2 shares with Callarama: its schema and the plainest data
-- every part of the program needs. The build makes Callbase.dat from it where it isn't there.
CREATE TABLE Patter (ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE Options (OptID INTEGER PRIMARY KEY, Text TEXT, Value TEXT);
CREATE TABLE Calls (CallID INTEGER PRIMARY KEY, CGroup INTEGER, Spk TEXT,
  Voice1 TEXT DEFAULT '', Voice2 TEXT DEFAULT '', Voice3 TEXT DEFAULT '',
  Voice4 TEXT DEFAULT '', Voice5 TEXT DEFAULT '', Voice6 TEXT DEFAULT '', SpkCheck BOOLEAN DEFAULT 1,
  Voice1DE TEXT DEFAULT '', Voice2DE TEXT DEFAULT '', Voice3DE TEXT DEFAULT '',
  Voice4DE TEXT DEFAULT '', Voice5DE TEXT DEFAULT '', Voice6DE TEXT DEFAULT '', SpkCheckDE BOOLEAN DEFAULT 1,
  Gen INTEGER DEFAULT 0, Hex INTEGER DEFAULT 0, Var INTEGER DEFAULT 0);

-- Message rows, in ID order: the load marker, the docking offset (signed 4-character fields)
-- and Callarama's message slot (letter, P, 14 program flags, C, left, top, S, scale in percent).
INSERT INTO Patter VALUES (-2, '001'), (-1, '+008+192'), (0, 'ZP11111101001000C0020800392S100');
-- Patter phrases (1-199; the first two can't be deleted) and modules (1501-1700: five call IDs, #, phrase).
INSERT INTO Patter VALUES (1, 'Here we go'), (2, 'Keep it moving'), (3, 'Nice and easy'), (4, 'Look at that');
INSERT INTO Patter VALUES (1501, '01010106000000000000#Circle Around'), (1502, '11010105000000000000#Heads Start'), (1503, '11020105000000000000#Sides Start');

-- The window scale step, 1-4.
INSERT INTO Options VALUES (14, 'Window Scale', '1');

-- Groups: 1 MS, 2 PLUS, 3 A1, 4 A2, 7 EXTRA, 8 CUST, 11 (with MS), 12 actives,
-- 13 Callarama buttons, 14 voice buttons.
INSERT INTO Calls (CallID, CGroup, Spk, Voice1) VALUES
  (101, 1, 'Circle Left', 'Circle to the Left'), (102, 1, 'Circle Right', ''),
  (103, 1, 'Forward and Back', 'Up to the Middle'), (104, 1, 'Swing your Partner', ''),
  (105, 1, 'Square Thru', ''), (106, 1, 'Allemande Left', ''), (160, 11, 'Promenade Home', ''),
  (171, 3, 'Swing', ''), (201, 2, 'Spin Chain Thru', ''), (202, 2, 'Load the Boat', ''),
  (301, 3, 'Cast a Shadow', ''), (302, 3, 'Chain Reaction', ''),
  (401, 4, 'Swap Around', ''), (402, 4, 'Switch the Wave', ''),
  (701, 7, 'Bow to your Partner', ''), (801, 8, 'Hoedown Shuffle', ''),
  (1101, 12, 'Heads', ''), (1102, 12, 'Sides', ''), (1103, 12, 'Boys', ''), (1104, 12, 'Girls', ''),
  (1301, 13, 'Play Music', ''), (1302, 13, 'Stop Music', ''),
  (1320, 13, 'OK', ''), (1321, 13, 'Cancel', ''), (1322, 13, 'Yes', ''), (1323, 13, 'No', '');
-- Rows the program leaves out: group 9, a generated call, and CallID 111.
INSERT INTO Calls (CallID, CGroup, Spk) VALUES (901, 9, 'Hidden Call'), (111, 1, 'Reserved Call');
INSERT INTO Calls (CallID, CGroup, Spk, Gen) VALUES (150, 1, 'Generated Call', 2);

INSERT INTO Calls (CallID, CGroup, Spk) VALUES
  (1401, 14, 'Stop Listening'), (1402, 14, 'Start Listening'), (1403, 14, 'Open Editor'),
  (1404, 14, 'Close Editor'), (1405, 14, 'Top On'), (1406, 14, 'Top Off'),
  (1407, 14, 'Scroll Down'), (1408, 14, 'Scroll Up'), (1409, 14, 'Top of List'),
  (1410, 14, 'Bottom of List'), (1411, 14, 'Enable Call'), (1412, 14, 'Disable Call'),
  (1413, 14, 'Show Aliases'), (1414, 14, 'Hide Aliases'), (1415, 14, 'Reset Call'),
  (1416, 14, 'Save Changes'), (1417, 14, 'Spare One'), (1418, 14, 'Spare Two'),
  (1419, 14, 'Spare Three'), (1420, 14, 'All Commands'), (1421, 14, 'Show Calls'),
  (1422, 14, 'Show Actives'), (1423, 14, 'Edit Patter'), (1424, 14, 'Callarama Buttons'),
  (1425, 14, 'Voice Buttons'), (1426, 14, 'All Calls'), (1427, 14, 'Callarama Calls'),
  (1428, 14, 'Selected Calls'), (1429, 14, 'Mainstream On'), (1430, 14, 'Mainstream Off'),
  (1431, 14, 'Plus On'), (1432, 14, 'Plus Off'), (1433, 14, 'A One On'), (1434, 14, 'A One Off'),
  (1435, 14, 'A Two On'), (1436, 14, 'A Two Off'), (1437, 14, 'Extra On'), (1438, 14, 'Extra Off'),
  (1439, 14, 'Custom On'), (1440, 14, 'Custom Off'), (1441, 14, 'Indent On'),
  (1442, 14, 'Indent Off'), (1443, 14, 'Clear Search'), (1444, 14, 'Select Call'),
  (1445, 14, 'Update Voice'), (1446, 14, 'Add Phrase'), (1447, 14, 'Delete Phrase'),
  (1448, 14, 'Close Special'), (1449, 14, 'Sort On'), (1450, 14, 'Sort Off'),
  (1451, 14, 'Stop Scrolling'), (1452, 14, 'Dock On'), (1453, 14, 'Dock Off'),
  (1454, 14, 'Spare Four'), (1455, 14, 'Scroll One Down'), (1456, 14, 'Scroll One Up'),
  (1457, 14, 'Special'), (1458, 14, 'Edit Modules'), (1459, 14, 'Patter List'),
  (1460, 14, 'Module List');
