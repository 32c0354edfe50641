-- NorthwindClient: the client Northwind that stands in for Northwind.sdf (SQL Server Compact).
-- Used by 003's ClientDataContext and as the client side of 004's synchronization; it starts
-- with the same customers, orders and details as the server Northwind.
DROP DATABASE IF EXISTS NorthwindClient;
CREATE DATABASE NorthwindClient;
USE NorthwindClient;

CREATE TABLE Customers (
  CustomerID nchar(5) NOT NULL PRIMARY KEY,
  CompanyName nvarchar(40) NOT NULL,
  ContactName nvarchar(30) NULL,
  ContactTitle nvarchar(30) NULL,
  Address nvarchar(60) NULL,
  City nvarchar(15) NULL,
  Region nvarchar(15) NULL,
  PostalCode nvarchar(10) NULL,
  Country nvarchar(15) NULL,
  Phone nvarchar(24) NULL,
  Fax nvarchar(24) NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL
);

CREATE TABLE Orders (
  OrderID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CustomerID nchar(5) NULL,
  EmployeeID int NULL,
  OrderDate datetime NULL,
  RequiredDate datetime NULL,
  ShippedDate datetime NULL,
  ShipVia int NULL,
  Freight decimal(19,4) NULL,
  ShipName nvarchar(40) NULL,
  ShipAddress nvarchar(60) NULL,
  ShipCity nvarchar(15) NULL,
  ShipRegion nvarchar(15) NULL,
  ShipPostalCode nvarchar(10) NULL,
  ShipCountry nvarchar(15) NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL,
  CONSTRAINT FK_Orders_Customers FOREIGN KEY (CustomerID) REFERENCES Customers (CustomerID)
);

CREATE TABLE Order_Details (
  OrderID int NOT NULL,
  ProductID int NOT NULL,
  UnitPrice decimal(19,4) NOT NULL,
  Quantity smallint NOT NULL,
  Discount float NOT NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL,
  PRIMARY KEY (OrderID, ProductID),
  CONSTRAINT FK_Order_Details_Orders FOREIGN KEY (OrderID) REFERENCES Orders (OrderID)
);

INSERT INTO Customers (CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax, LastEditDate, CreationDate) VALUES
  ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Sales Representative', 'Obere Str. 57', 'Berlin', NULL, '12209', 'Germany', '030-0074321', '030-0076545', '2007-01-10', '2007-01-10'),
  ('BONAP', 'Bon app''', 'Laurence Lebihan', 'Owner', '12, rue des Bouchers', 'Marseille', NULL, '13008', 'France', '91.24.45.40', '91.24.45.41', '2007-01-10', '2007-01-10'),
  ('GREAL', 'Great Lakes Food Market', 'Howard Snyder', 'Marketing Manager', '2732 Baker Blvd.', 'Eugene', 'OR', '97403', 'USA', '(503) 555-7555', NULL, '2007-01-10', '2007-01-10'),
  ('LONDO', 'London Larder', 'Ruth Hale', 'Owner', '9 Mill Lane', 'London', NULL, 'EC2 5NT', 'UK', '(171) 555-0199', NULL, '2007-01-10', '2007-01-10');

INSERT INTO Orders (OrderID, CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry, LastEditDate, CreationDate) VALUES
  (10643, 'ALFKI', 6, '1997-08-25', '1997-09-22', '1997-09-02', 1, 29.46, 'Alfreds Futterkiste', 'Obere Str. 57', 'Berlin', NULL, '12209', 'Germany', '2007-01-10', '2007-01-10'),
  (10692, 'ALFKI', 4, '1997-10-03', '1997-10-31', '1997-10-13', 2, 61.02, 'Alfred''s Futterkiste', 'Obere Str. 57', 'Berlin', NULL, '12209', 'Germany', '2007-01-10', '2007-01-10'),
  (10730, 'BONAP', 5, '1997-11-17', '1997-12-15', '1997-11-26', 1, 20.12, 'Bon app''', '12, rue des Bouchers', 'Marseille', NULL, '13008', 'France', '2007-01-10', '2007-01-10'),
  (11061, 'GREAL', 4, '1998-04-30', '1998-06-11', NULL, 3, 14.01, 'Great Lakes Food Market', '2732 Baker Blvd.', 'Eugene', 'OR', '97403', 'USA', '2007-01-10', '2007-01-10'),
  (11062, 'LONDO', 1, '1998-04-30', '1998-05-28', NULL, 2, 29.93, 'London Larder', '9 Mill Lane', 'London', NULL, 'EC2 5NT', 'UK', '2007-01-10', '2007-01-10');

INSERT INTO Order_Details (OrderID, ProductID, UnitPrice, Quantity, Discount, LastEditDate, CreationDate) VALUES
  (10643, 28, 45.60, 15, 0.25, '2007-01-10', '2007-01-10'),
  (10643, 39, 18.00, 21, 0.25, '2007-01-10', '2007-01-10'),
  (10692, 63, 43.90, 20, 0, '2007-01-10', '2007-01-10'),
  (10730, 16, 17.45, 15, 0.05, '2007-01-10', '2007-01-10'),
  (11061, 60, 34.00, 15, 0, '2007-01-10', '2007-01-10'),
  (11062, 4, 21.35, 10, 0.1, '2007-01-10', '2007-01-10');
