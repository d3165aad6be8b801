-- Rows the tests look up (ids 9001..), put back as they were before every run.
USE leltar;
DELETE FROM list WHERE id >= 9001 AND id < 9100;
INSERT INTO list (id, mac, ip, telephely, epulet, emelet, osztaly, helyseg, gepinfserial, geptipus, monitortipus, monitorinfserial, nyomtato, nyomtatoinfserial, torolt) VALUES
(9001, '00:11:22:33:44:55', '127.0.0.1', '2', '3', '4', 'Informatika', '101', 'pc9001', '4', 'Samsung 19', 'mo9001', 'HP LaserJet', 'uc9001', ''),
(9002, '00:11:22:33:44:66', '127.0.0.1', '1', '1', '2', 'Könyvelés', '12', 'pc9002', '4', '', '', '', '', 'x'),
(9003, '00:03:BA:00:00:01', '127.0.0.11', '3', '7', '3', 'Raktár', '5', 'st9003', '5', '', '', '', '', ''),
(9004, '00:03:BA:00:00:02', '127.0.0.12', '5', '10', '1', 'Adó', '7', 'st9004', '5', '', '', '', '', ''),
(9005, '00:03:BA:00:00:03', '127.0.0.13', '4', '11', '2', 'Beszerzés', '9', 'st9005', '5', '', '', '', '', ''),
(9006, '00:11:22:33:44:77', '127.0.0.1', '2', '3', '4', 'Informatika', '102', 'pc9006', '6', '', '', '', '', '');
REPLACE INTO szerverek (szerver, password) VALUES ('SunDebian', 'sunjelszo');
