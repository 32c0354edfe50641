-- The DynCube database: the summaries' metadata, read by up_RetrieveAllMetadata, and the small
-- order data that the SQL templates summarise into fact tables.
DROP DATABASE IF EXISTS DynCube;
CREATE DATABASE DynCube;
USE DynCube;

CREATE TABLE Summary (
  SummaryID int NOT NULL PRIMARY KEY,
  FactTableName varchar(128) NOT NULL,
  CubeName varchar(128) NOT NULL,
  OLAPDBName varchar(128) NOT NULL
);

CREATE TABLE SummaryInterval (
  SummaryID int NOT NULL,
  IntervalID int NOT NULL,
  ColumnName varchar(128) NOT NULL,
  PRIMARY KEY (SummaryID, IntervalID),
  CONSTRAINT FK_SummaryInterval_Summary FOREIGN KEY (SummaryID) REFERENCES Summary (SummaryID)
);

INSERT INTO Summary VALUES
  (1, 'FactSales', 'Sales', 'NorthwindOLAP'),
  (2, 'FactFreight', 'Shipping', 'NorthwindOLAP');

-- An interval's ID is the order year that its column sums.
INSERT INTO SummaryInterval VALUES
  (1, 1996, 'Sales1996'), (1, 1997, 'Sales1997'), (1, 1998, 'Sales1998'),
  (2, 1997, 'Freight1997'), (2, 1998, 'Freight1998');

CREATE TABLE Orders (
  OrderID int NOT NULL PRIMARY KEY,
  CustomerID varchar(5) NOT NULL,
  EmployeeID int NOT NULL,
  ShipVia int NOT NULL,
  OrderDate date NOT NULL,
  Amount decimal(18,2) NOT NULL,
  Freight decimal(18,2) NOT NULL
);

INSERT INTO Orders VALUES
  (10248, 'VINET', 5, 3, '1996-07-04', 440.00, 32.38),
  (10249, 'TOMSP', 6, 1, '1996-07-05', 1863.40, 11.61),
  (10250, 'HANAR', 4, 2, '1996-07-08', 1552.60, 65.83),
  (10400, 'VINET', 1, 3, '1997-01-01', 3063.00, 83.93),
  (10401, 'RATTC', 1, 1, '1997-01-01', 3868.60, 12.51),
  (10402, 'HANAR', 8, 2, '1997-01-02', 2713.50, 67.88),
  (10600, 'TOMSP', 4, 1, '1997-07-16', 479.80, 45.13),
  (10836, 'VINET', 7, 1, '1998-01-16', 4705.50, 411.88),
  (10837, 'RATTC', 9, 3, '1998-01-16', 1064.50, 13.32),
  (11000, 'HANAR', 2, 3, '1998-04-06', 903.75, 55.12),
  (11077, 'RATTC', 1, 2, '1998-05-06', 1255.72, 8.53);

DELIMITER //
-- Two result sets: the summaries, then their intervals.
CREATE PROCEDURE up_RetrieveAllMetadata()
BEGIN
  SELECT SummaryID, FactTableName, CubeName, OLAPDBName FROM Summary ORDER BY SummaryID;
  SELECT SummaryID, IntervalID, ColumnName FROM SummaryInterval ORDER BY SummaryID, IntervalID;
END//
DELIMITER ;
