-- Northwind: the server Northwind of 005's ClientEntities and of 004's synchronization.
-- Small, made-up seed; foreign keys carry the names of the model's relationships. For the
-- synchronization, the server keeps LastEditDate and CreationDate of Customers, Orders and
-- Order_Details on every write, and records each deleted row in a tombstone table.
DROP DATABASE IF EXISTS Northwind;
CREATE DATABASE Northwind;
USE Northwind;

CREATE TABLE Categories (
  CategoryID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CategoryName nvarchar(15) NOT NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL
);

CREATE TABLE Suppliers (
  SupplierID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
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

CREATE TABLE Products (
  ProductID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProductName nvarchar(40) NOT NULL,
  SupplierID int NULL,
  CategoryID int NULL,
  QuantityPerUnit nvarchar(20) NULL,
  UnitPrice decimal(19,4) NULL,
  UnitsInStock smallint NULL,
  UnitsOnOrder smallint NULL,
  ReorderLevel smallint NULL,
  Discontinued bit NOT NULL DEFAULT 0,
  LastEditDate datetime NULL,
  CreationDate datetime NULL,
  CONSTRAINT FK_Products_Suppliers FOREIGN KEY (SupplierID) REFERENCES Suppliers (SupplierID),
  CONSTRAINT FK_Products_Categories FOREIGN KEY (CategoryID) REFERENCES Categories (CategoryID)
);

CREATE TABLE Shippers (
  ShipperID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyName nvarchar(40) NOT NULL,
  Phone nvarchar(24) NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL
);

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
  LastEditDate datetime(6) NULL,
  CreationDate datetime(6) NULL
);

CREATE TABLE Employees (
  EmployeeID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  LastName nvarchar(20) NOT NULL,
  FirstName nvarchar(10) NOT NULL,
  Title nvarchar(30) NULL,
  TitleOfCourtesy nvarchar(25) NULL,
  BirthDate datetime NULL,
  HireDate datetime NULL,
  Address nvarchar(60) NULL,
  City nvarchar(15) NULL,
  Region nvarchar(15) NULL,
  PostalCode nvarchar(10) NULL,
  Country nvarchar(15) NULL,
  HomePhone nvarchar(24) NULL,
  Extension nvarchar(4) NULL,
  PhotoPath nvarchar(255) NULL,
  ReportsTo int NULL,
  LastEditDate datetime NULL,
  CreationDate datetime NULL,
  CONSTRAINT FK_Employees_Employees FOREIGN KEY (ReportsTo) REFERENCES Employees (EmployeeID)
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
  LastEditDate datetime(6) NULL,
  CreationDate datetime(6) NULL,
  CONSTRAINT FK_Orders_Customers FOREIGN KEY (CustomerID) REFERENCES Customers (CustomerID),
  CONSTRAINT FK_Orders_Employees FOREIGN KEY (EmployeeID) REFERENCES Employees (EmployeeID)
);

CREATE TABLE Order_Details (
  OrderID int NOT NULL,
  ProductID int NOT NULL,
  UnitPrice decimal(19,4) NOT NULL,
  Quantity smallint NOT NULL,
  Discount float NOT NULL,
  LastEditDate datetime(6) NULL,
  CreationDate datetime(6) NULL,
  PRIMARY KEY (OrderID, ProductID),
  CONSTRAINT FK_Order_Details_Orders FOREIGN KEY (OrderID) REFERENCES Orders (OrderID)
);

INSERT INTO Categories (CategoryID, CategoryName, LastEditDate, CreationDate) VALUES
  (1, 'Beverages', '2007-01-10', '2007-01-10'), (2, 'Condiments', '2007-01-10', '2007-01-10'), (3, 'Seafood', '2007-01-10', '2007-01-10');

INSERT INTO Suppliers (SupplierID, CompanyName, ContactName, City, Country, LastEditDate, CreationDate) VALUES
  (1, 'Northern Mills', 'Ann Berg', 'Oslo', 'Norway', '2007-01-10', '2007-01-10'),
  (2, 'Bayou Kitchens', 'Lou Pellerin', 'New Orleans', 'USA', '2007-01-10', '2007-01-10');

INSERT INTO Products (ProductID, ProductName, SupplierID, CategoryID, QuantityPerUnit, UnitPrice, UnitsInStock, UnitsOnOrder, ReorderLevel, Discontinued, LastEditDate, CreationDate) VALUES
  (1, 'Fjord Tea', 1, 1, '10 boxes', 18.00, 39, 0, 10, 0, '2007-01-10', '2007-01-10'),
  (2, 'Pine Cordial', 1, 1, '24 bottles', 19.00, 17, 40, 25, 0, '2007-01-10', '2007-01-10'),
  (3, 'Cajun Relish', 2, 2, '12 jars', 22.00, 53, 0, 0, 0, '2007-01-10', '2007-01-10'),
  (4, 'Gumbo Spice', 2, 2, '36 boxes', 21.35, 0, 0, 0, 1, '2007-01-10', '2007-01-10'),
  (5, 'Smoked Herring', 1, 3, '10 tins', 25.89, 10, 0, 15, 0, '2007-01-10', '2007-01-10'),
  (6, 'Crawfish Tails', 2, 3, '2 kg box', 31.23, 24, 0, 5, 0, '2007-01-10', NULL);

INSERT INTO Shippers (ShipperID, CompanyName, Phone, LastEditDate, CreationDate) VALUES
  (1, 'Rapid Freight', '(503) 555-0101', '2007-01-10', '2007-01-10'),
  (2, 'Harbor Parcel', '(503) 555-0102', '2007-01-10', '2007-01-10'),
  (3, 'Skyline Air', '(503) 555-0103', '2007-01-10', '2007-01-10');

INSERT INTO Customers (CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax, LastEditDate, CreationDate) VALUES
  ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Sales Representative', 'Obere Str. 57', 'Berlin', NULL, '12209', 'Germany', '030-0074321', '030-0076545', '2007-01-10', '2007-01-10'),
  ('BONAP', 'Bon app''', 'Laurence Lebihan', 'Owner', '12, rue des Bouchers', 'Marseille', NULL, '13008', 'France', '91.24.45.40', '91.24.45.41', '2007-01-10', '2007-01-10'),
  ('GREAL', 'Great Lakes Food Market', 'Howard Snyder', 'Marketing Manager', '2732 Baker Blvd.', 'Eugene', 'OR', '97403', 'USA', '(503) 555-7555', NULL, '2007-01-10', '2007-01-10'),
  ('LONDO', 'London Larder', 'Ruth Hale', 'Owner', '9 Mill Lane', 'London', NULL, 'EC2 5NT', 'UK', '(171) 555-0199', NULL, '2007-01-10', '2007-01-10');

-- Employee 2 manages 1, 3 and 4; 4 manages 5.
INSERT INTO Employees (EmployeeID, LastName, FirstName, Title, TitleOfCourtesy, HireDate, City, Country, ReportsTo, LastEditDate, CreationDate) VALUES
  (2, 'Hale', 'Victor', 'Vice President, Sales', 'Dr.', '1992-08-14', 'Tacoma', 'USA', NULL, '2007-01-10', '2007-01-10'),
  (1, 'Moss', 'Nina', 'Sales Representative', 'Ms.', '1992-05-01', 'Seattle', 'USA', 2, '2007-01-10', '2007-01-10'),
  (3, 'Reyes', 'Carla', 'Sales Representative', 'Ms.', '1992-04-01', 'Kirkland', 'USA', 2, '2007-01-10', '2007-01-10'),
  (4, 'Grant', 'Ellis', 'Sales Manager', 'Mr.', '1993-10-17', 'London', 'UK', 2, '2007-01-10', '2007-01-10'),
  (5, 'Ito', 'Ken', 'Sales Representative', 'Mr.', '1993-10-17', 'London', 'UK', 4, '2007-01-10', '2007-01-10');

INSERT INTO Orders (OrderID, CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry, LastEditDate, CreationDate) VALUES
  (10643, 'ALFKI', 5, '1997-08-25', '1997-09-22', '1997-09-02', 1, 29.46, 'Alfreds Futterkiste', 'Obere Str. 57', 'Berlin', NULL, '12209', 'Germany', '2007-01-10', '2007-01-10'),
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

CREATE TABLE Customers_Deleted (CustomerID nchar(5) NOT NULL, DeletionDate datetime(6) NOT NULL);
CREATE TABLE Orders_Deleted (OrderID int NOT NULL, DeletionDate datetime(6) NOT NULL);
CREATE TABLE Order_Details_Deleted (OrderID int NOT NULL, ProductID int NOT NULL, DeletionDate datetime(6) NOT NULL);

DELIMITER //
CREATE TRIGGER Customers_insert BEFORE INSERT ON Customers FOR EACH ROW BEGIN
  SET NEW.CreationDate = UTC_TIMESTAMP(6), NEW.LastEditDate = NEW.CreationDate;
  DELETE FROM Customers_Deleted WHERE CustomerID = NEW.CustomerID;
END//
CREATE TRIGGER Customers_update BEFORE UPDATE ON Customers FOR EACH ROW
  SET NEW.LastEditDate = UTC_TIMESTAMP(6), NEW.CreationDate = OLD.CreationDate//
CREATE TRIGGER Customers_delete AFTER DELETE ON Customers FOR EACH ROW
  INSERT INTO Customers_Deleted VALUES (OLD.CustomerID, UTC_TIMESTAMP(6))//
CREATE TRIGGER Orders_insert BEFORE INSERT ON Orders FOR EACH ROW BEGIN
  SET NEW.CreationDate = UTC_TIMESTAMP(6), NEW.LastEditDate = NEW.CreationDate;
  DELETE FROM Orders_Deleted WHERE OrderID = NEW.OrderID;
END//
CREATE TRIGGER Orders_update BEFORE UPDATE ON Orders FOR EACH ROW
  SET NEW.LastEditDate = UTC_TIMESTAMP(6), NEW.CreationDate = OLD.CreationDate//
CREATE TRIGGER Orders_delete AFTER DELETE ON Orders FOR EACH ROW
  INSERT INTO Orders_Deleted VALUES (OLD.OrderID, UTC_TIMESTAMP(6))//
CREATE TRIGGER Order_Details_insert BEFORE INSERT ON Order_Details FOR EACH ROW BEGIN
  SET NEW.CreationDate = UTC_TIMESTAMP(6), NEW.LastEditDate = NEW.CreationDate;
  DELETE FROM Order_Details_Deleted WHERE OrderID = NEW.OrderID AND ProductID = NEW.ProductID;
END//
CREATE TRIGGER Order_Details_update BEFORE UPDATE ON Order_Details FOR EACH ROW
  SET NEW.LastEditDate = UTC_TIMESTAMP(6), NEW.CreationDate = OLD.CreationDate//
CREATE TRIGGER Order_Details_delete AFTER DELETE ON Order_Details FOR EACH ROW
  INSERT INTO Order_Details_Deleted VALUES (OLD.OrderID, OLD.ProductID, UTC_TIMESTAMP(6))//
DELIMITER ;
