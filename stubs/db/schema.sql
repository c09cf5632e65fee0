-- Stand-in for the practice database (MariaDB): the tables and columns that the program's
-- queries and frmConfig name, and three patients with appointments on each of the 14 days
-- from the day it is created.
CREATE TABLE SchDoctors (dbSchDoc INT PRIMARY KEY, dbSchDocName VARCHAR(50));
CREATE TABLE SchTypes (dbSchTypeCnt INT PRIMARY KEY, dbSchTypeDesc VARCHAR(50));
CREATE TABLE SchGrid (dbSchCnt INT PRIMARY KEY, dbSchDoc INT, dbSchDate DATETIME, dbPatCnt INT, dbSchLoc VARCHAR(20));
CREATE TABLE SchDetail (dbSchCnt INT, dbSchDoc INT, dbSchTypeCnt INT);
CREATE TABLE Title (dbTitleID INT PRIMARY KEY, dbTitleDesc VARCHAR(10));
CREATE TABLE Patient (dbPatCnt INT PRIMARY KEY, dbPatID VARCHAR(20), dbTitleID INT, dbPatFirstName VARCHAR(50), dbPatLastName VARCHAR(50));
-- The second field is the name that the priority lists show, the third the id they store.
CREATE TABLE PhoneType (dbPhoneTypeID INT PRIMARY KEY, dbPhoneTypeDesc VARCHAR(20), dbPhoneCode VARCHAR(5));
CREATE TABLE Phone (dbPhoneID INT PRIMARY KEY, dbPhoneTypeID INT, dbPhoneNumber VARCHAR(20));
CREATE TABLE LnKPhone (dbPhoneID INT, dbKeyCnt INT);

INSERT INTO SchDoctors VALUES (1, 'Dr Patel');
INSERT INTO SchTypes VALUES (1, 'Check-up');
INSERT INTO Title VALUES (1, 'Mr'), (2, 'Mrs'), (3, 'Ms'), (4, 'Dr');
INSERT INTO Patient VALUES (1, 'P1001', 1, 'John', 'Smith'), (2, 'P1002', 2, 'Jane', 'Jones'), (3, 'P1003', 3, 'Amy', 'Brown');
INSERT INTO PhoneType VALUES (1, 'Home', 'H'), (2, 'Mobile', 'M'), (3, 'Work', 'W');
-- Smith has a home phone and a mobile, Jones a home and a work phone, Brown a mobile number too
-- short to send to.
INSERT INTO Phone VALUES (1, 1, '01632 960001'), (2, 2, '07700 900001'), (3, 1, '01632 960002'), (4, 3, '(01632) 960003'), (5, 2, '0770');
INSERT INTO LnKPhone VALUES (1, 1), (2, 1), (3, 2), (4, 2), (5, 3);
INSERT INTO SchGrid SELECT seq * 3 + dbPatCnt, 1, CURDATE() + INTERVAL seq DAY + INTERVAL 8 + dbPatCnt HOUR, dbPatCnt, 'Surgery 1' FROM seq_0_to_13, Patient;
INSERT INTO SchDetail SELECT dbSchCnt, dbSchDoc, 1 FROM SchGrid;
