-- NwindLINQ: the server Northwind of 006 and 007, with a TimeStamp row version on every table,
-- the "Order Details" table and the usp procedures. The seed is small and made up; OrderID
-- continues after 11077, so an order above 11077 was added here.
DROP DATABASE IF EXISTS NwindLINQ;
CREATE DATABASE NwindLINQ;
USE NwindLINQ;

-- MariaDB has no rowversion type: a trigger gives each written row the next number of this
-- sequence as its 8-byte TimeStamp.
CREATE SEQUENCE RowVersions;

CREATE TABLE Categories (
  CategoryID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CategoryName nvarchar(15) NOT NULL,
  Description text NULL,
  Picture longblob NULL,
  TimeStamp binary(8) NOT NULL DEFAULT 0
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
  HomePage text NULL,
  TimeStamp binary(8) NOT NULL DEFAULT 0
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
  TimeStamp binary(8) NOT NULL DEFAULT 0,
  CONSTRAINT FK_Products_Categories FOREIGN KEY (CategoryID) REFERENCES Categories (CategoryID),
  CONSTRAINT FK_Products_Suppliers FOREIGN KEY (SupplierID) REFERENCES Suppliers (SupplierID)
);

CREATE TABLE Shippers (
  ShipperID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CompanyName nvarchar(40) NOT NULL,
  Phone nvarchar(24) NULL,
  TimeStamp binary(8) NOT NULL DEFAULT 0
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
  Photo longblob NULL,
  Notes text NULL,
  ReportsTo int NULL,
  PhotoPath nvarchar(255) NULL,
  TimeStamp binary(8) NOT NULL DEFAULT 0,
  CONSTRAINT FK_Employees_Employees FOREIGN KEY (ReportsTo) REFERENCES Employees (EmployeeID)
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
  TimeStamp binary(8) NOT NULL DEFAULT 0
);

CREATE TABLE Orders (
  OrderID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  CustomerID nchar(5) NULL,
  EmployeeID int NULL,
  OrderDate datetime NULL,
  RequiredDate datetime NULL,
  ShippedDate datetime NULL,
  ShipVia int NULL,
  Freight decimal(19,4) NULL DEFAULT 0,
  ShipName nvarchar(40) NULL,
  ShipAddress nvarchar(60) NULL,
  ShipCity nvarchar(15) NULL,
  ShipRegion nvarchar(15) NULL,
  ShipPostalCode nvarchar(10) NULL,
  ShipCountry nvarchar(15) NULL,
  TimeStamp binary(8) NOT NULL DEFAULT 0,
  CONSTRAINT FK_Orders_Customers FOREIGN KEY (CustomerID) REFERENCES Customers (CustomerID),
  CONSTRAINT FK_Orders_Employees FOREIGN KEY (EmployeeID) REFERENCES Employees (EmployeeID),
  CONSTRAINT FK_Orders_Shippers FOREIGN KEY (ShipVia) REFERENCES Shippers (ShipperID)
) AUTO_INCREMENT = 11078;

CREATE TABLE `Order Details` (
  OrderID int NOT NULL,
  ProductID int NOT NULL,
  UnitPrice decimal(19,4) NOT NULL DEFAULT 0,
  Quantity smallint NOT NULL DEFAULT 1,
  Discount float NOT NULL DEFAULT 0,
  TimeStamp binary(8) NOT NULL DEFAULT 0,
  PRIMARY KEY (OrderID, ProductID),
  CONSTRAINT FK_Order_Details_Orders FOREIGN KEY (OrderID) REFERENCES Orders (OrderID),
  CONSTRAINT FK_Order_Details_Products FOREIGN KEY (ProductID) REFERENCES Products (ProductID)
);

CREATE TRIGGER Categories_insert BEFORE INSERT ON Categories FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Categories_update BEFORE UPDATE ON Categories FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Suppliers_insert BEFORE INSERT ON Suppliers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Suppliers_update BEFORE UPDATE ON Suppliers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Products_insert BEFORE INSERT ON Products FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Products_update BEFORE UPDATE ON Products FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Shippers_insert BEFORE INSERT ON Shippers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Shippers_update BEFORE UPDATE ON Shippers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Employees_insert BEFORE INSERT ON Employees FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Employees_update BEFORE UPDATE ON Employees FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Customers_insert BEFORE INSERT ON Customers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Customers_update BEFORE UPDATE ON Customers FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Orders_insert BEFORE INSERT ON Orders FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER Orders_update BEFORE UPDATE ON Orders FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER OrderDetails_insert BEFORE INSERT ON `Order Details` FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));
CREATE TRIGGER OrderDetails_update BEFORE UPDATE ON `Order Details` FOR EACH ROW SET NEW.TimeStamp = UNHEX(LPAD(HEX(NEXTVAL(RowVersions)), 16, '0'));

INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES
  (1, 'Beverages', 'Drinks of every kind'), (2, 'Condiments', 'Sauces and spreads'),
  (3, 'Confections', 'Sweets and pastries'), (4, 'Dairy Products', 'Cheeses'),
  (5, 'Grains/Cereals', 'Breads and pasta'), (6, 'Meat/Poultry', 'Prepared meats'),
  (7, 'Produce', 'Dried fruit and vegetables'), (8, 'Seafood', 'Fish and shellfish');

INSERT INTO Suppliers (SupplierID, CompanyName, ContactName, City, Country) VALUES
  (1, 'Northern Mills', 'Ann Berg', 'Oslo', 'Norway'), (2, 'Bayou Kitchens', 'Lou Pellerin', 'New Orleans', 'USA'),
  (3, 'Alpine Dairy', 'Rita Koch', 'Bern', 'Switzerland'), (4, 'Harbour Fisheries', 'Sam Doyle', 'Halifax', 'Canada'),
  (5, 'Sun Valley Farms', 'Ivy Lane', 'Fresno', 'USA');

-- Products 1 to 77, spread over the suppliers and categories.
INSERT INTO Products (ProductID, ProductName, SupplierID, CategoryID, QuantityPerUnit, UnitPrice, UnitsInStock, UnitsOnOrder, ReorderLevel, Discontinued)
  SELECT seq, CONCAT('Product ', seq), 1 + seq % 5, 1 + seq % 8, '12 units', 4 + seq * 0.75, seq % 40, 0, 10, seq % 19 = 0
  FROM seq_1_to_77;

INSERT INTO Shippers (ShipperID, CompanyName, Phone) VALUES
  (1, 'Rapid Freight', '(503) 555-0101'), (2, 'Harbor Parcel', '(503) 555-0102'), (3, 'Skyline Air', '(503) 555-0103');

INSERT INTO Employees (EmployeeID, LastName, FirstName, Title, TitleOfCourtesy, HireDate, City, Country, ReportsTo) VALUES
  (2, 'Hale', 'Victor', 'Vice President, Sales', 'Dr.', '1992-08-14', 'Tacoma', 'USA', NULL),
  (1, 'Moss', 'Nina', 'Sales Representative', 'Ms.', '1992-05-01', 'Seattle', 'USA', 2),
  (3, 'Reyes', 'Carla', 'Sales Representative', 'Ms.', '1992-04-01', 'Kirkland', 'USA', 2),
  (4, 'Parker', 'Owen', 'Sales Representative', 'Mr.', '1993-05-03', 'Redmond', 'USA', 2),
  (5, 'Grant', 'Ellis', 'Sales Manager', 'Mr.', '1993-10-17', 'London', 'UK', 2),
  (6, 'Ito', 'Ken', 'Sales Representative', 'Mr.', '1993-10-17', 'London', 'UK', 5),
  (7, 'Wells', 'Ruth', 'Sales Representative', 'Ms.', '1994-01-02', 'London', 'UK', 5),
  (8, 'Lowe', 'Dana', 'Inside Sales Coordinator', 'Ms.', '1994-03-05', 'Seattle', 'USA', 2),
  (9, 'Frost', 'Adam', 'Sales Representative', 'Mr.', '1994-11-15', 'London', 'UK', 5);

INSERT INTO Customers (CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax) VALUES
  ('BLUEB', 'Blue Bay Foods', 'Jane Ortiz', 'Owner', '12 Pier Rd.', 'Monterey', 'CA', '93940', 'USA', '(831) 555-0140', NULL),
  ('CANYO', 'Canyon Grocers', 'Tom Reed', 'Purchasing Manager', '4 Mesa Way', 'Albuquerque', 'NM', '87110', 'USA', '(505) 555-0119', '(505) 555-0120'),
  ('SUMMI', 'Summit Provisions', 'Lena Park', 'Sales Manager', '88 Ridge St.', 'Boise', 'ID', '83702', 'USA', '(208) 555-0188', NULL),
  ('BERLI', 'Berliner Feinkost', 'Jonas Weber', 'Owner', 'Hauptstr. 5', 'Berlin', NULL, '10115', 'Germany', '030-5550123', NULL),
  ('LYONM', 'Lyon Marche', 'Claire Dubois', 'Marketing Manager', '3 rue Neuve', 'Lyon', NULL, '69001', 'France', '04.55.50.10', NULL),
  ('MADRI', 'Madrid Delicias', 'Pablo Ruiz', 'Accounting Manager', 'Calle Mayor 9', 'Madrid', NULL, '28013', 'Spain', '(91) 555 01 22', NULL),
  ('TORON', 'Toronto Pantry', 'Grace Lee', 'Order Administrator', '77 King St.', 'Toronto', 'ON', 'M5H 1A1', 'Canada', '(416) 555-0177', NULL);

INSERT INTO Orders (OrderID, CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry) VALUES
  (11064, 'BLUEB', 1, '1998-05-01', '1998-05-29', '1998-05-04', 1, 30.09, 'Blue Bay Foods', '12 Pier Rd.', 'Monterey', 'CA', '93940', 'USA'),
  (11065, 'BLUEB', 8, '1998-05-01', '1998-05-29', NULL, 1, 12.91, 'Blue Bay Foods', '12 Pier Rd.', 'Monterey', 'CA', '93940', 'USA'),
  (11066, 'CANYO', 7, '1998-05-01', '1998-05-29', '1998-05-04', 2, 44.72, 'Canyon Grocers', '4 Mesa Way', 'Albuquerque', 'NM', '87110', 'USA'),
  (11067, 'SUMMI', 1, '1998-05-04', '1998-05-18', '1998-05-06', 2, 7.98, 'Summit Provisions', '88 Ridge St.', 'Boise', 'ID', '83702', 'USA'),
  (11068, 'SUMMI', 8, '1998-05-04', '1998-06-01', NULL, 2, 81.75, 'Summit Provisions', '88 Ridge St.', 'Boise', 'ID', '83702', 'USA'),
  (11069, 'BERLI', 1, '1998-05-04', '1998-06-01', '1998-05-06', 2, 15.67, 'Berliner Feinkost', 'Hauptstr. 5', 'Berlin', NULL, '10115', 'Germany'),
  (11070, 'BERLI', 2, '1998-05-05', '1998-06-02', NULL, 1, 136.00, 'Berliner Feinkost', 'Hauptstr. 5', 'Berlin', NULL, '10115', 'Germany'),
  (11071, 'LYONM', 1, '1998-05-05', '1998-06-02', NULL, 1, 0.93, 'Lyon Marche', '3 rue Neuve', 'Lyon', NULL, '69001', 'France'),
  (11072, 'MADRI', 4, '1998-05-05', '1998-06-02', NULL, 2, 258.64, 'Madrid Delicias', 'Calle Mayor 9', 'Madrid', NULL, '28013', 'Spain'),
  (11073, 'TORON', 2, '1998-05-05', '1998-06-02', NULL, 2, 24.95, 'Toronto Pantry', '77 King St.', 'Toronto', 'ON', 'M5H 1A1', 'Canada'),
  (11074, 'CANYO', 7, '1998-05-06', '1998-06-03', NULL, 2, 18.44, 'Canyon Grocers', '4 Mesa Way', 'Albuquerque', 'NM', '87110', 'USA'),
  (11075, 'LYONM', 8, '1998-05-06', '1998-06-03', NULL, 2, 6.19, 'Lyon Marche', '3 rue Neuve', 'Lyon', NULL, '69001', 'France'),
  (11076, 'BLUEB', 4, '1998-05-06', '1998-06-03', NULL, 2, 38.28, 'Blue Bay Foods', '12 Pier Rd.', 'Monterey', 'CA', '93940', 'USA'),
  (11077, 'MADRI', 1, '1998-05-06', '1998-06-03', NULL, 2, 8.53, 'Madrid Delicias', 'Calle Mayor 9', 'Madrid', NULL, '28013', 'Spain');

INSERT INTO `Order Details` (OrderID, ProductID, UnitPrice, Quantity, Discount) VALUES
  (11064, 17, 39.00, 77, 0.1), (11064, 41, 9.65, 12, 0), (11065, 30, 25.89, 4, 0.25),
  (11066, 16, 17.45, 3, 0), (11066, 19, 9.20, 42, 0), (11067, 41, 9.65, 9, 0),
  (11068, 28, 45.60, 8, 0.15), (11068, 43, 46.00, 36, 0.15), (11069, 39, 18.00, 20, 0),
  (11070, 1, 18.00, 40, 0.15), (11070, 2, 19.00, 20, 0.1), (11071, 7, 30.00, 15, 0.05),
  (11072, 2, 19.00, 8, 0), (11072, 41, 9.65, 40, 0), (11073, 11, 21.00, 10, 0),
  (11074, 16, 17.45, 14, 0.05), (11075, 2, 19.00, 10, 0.15), (11076, 6, 25.00, 20, 0.25),
  (11077, 2, 19.00, 24, 0.2), (11077, 3, 10.00, 4, 0);

DELIMITER //

CREATE PROCEDURE uspGetCustomersByCountry(IN Country nvarchar(15))
BEGIN
  SELECT c.CustomerID, c.CompanyName, c.ContactName, c.ContactTitle, c.Address, c.City, c.Region,
         c.PostalCode, c.Country, c.Phone, c.Fax, c.TimeStamp
  FROM Customers c WHERE c.Country = Country ORDER BY c.CustomerID;
END//

-- In the procedures below a bare name is the parameter; the table's columns carry its alias.
CREATE PROCEDURE uspInsertCustomer(IN CustomerID nchar(5), IN CompanyName nvarchar(40), IN ContactName nvarchar(30),
  IN ContactTitle nvarchar(30), IN Address nvarchar(60), IN City nvarchar(15), IN Region nvarchar(15),
  IN PostalCode nvarchar(10), IN Country nvarchar(15), IN Phone nvarchar(24), IN Fax nvarchar(24))
BEGIN
  INSERT INTO Customers (CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax)
  VALUES (CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax);
END//

CREATE PROCEDURE uspUpdateCustomer(IN CompanyName nvarchar(40), IN ContactName nvarchar(30), IN ContactTitle nvarchar(30),
  IN Address nvarchar(60), IN City nvarchar(15), IN Region nvarchar(15), IN PostalCode nvarchar(10),
  IN Country nvarchar(15), IN Phone nvarchar(24), IN Fax nvarchar(24), IN CustomerID nchar(5), IN TimeStamp binary(8))
BEGIN
  UPDATE Customers c SET c.CompanyName = CompanyName, c.ContactName = ContactName, c.ContactTitle = ContactTitle,
    c.Address = Address, c.City = City, c.Region = Region, c.PostalCode = PostalCode, c.Country = Country,
    c.Phone = Phone, c.Fax = Fax
  WHERE c.CustomerID = CustomerID AND c.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspDeleteCustomer(IN CustomerID nchar(5), IN TimeStamp binary(8))
BEGIN
  DELETE c FROM Customers c WHERE c.CustomerID = CustomerID AND c.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspInsertShipper(IN CompanyName nvarchar(40), IN Phone nvarchar(24))
BEGIN
  INSERT INTO Shippers (CompanyName, Phone) VALUES (CompanyName, Phone);
END//

CREATE PROCEDURE uspUpdateShipper(IN CompanyName nvarchar(40), IN Phone nvarchar(24), IN ShipperID int, IN TimeStamp binary(8))
BEGIN
  UPDATE Shippers s SET s.CompanyName = CompanyName, s.Phone = Phone
  WHERE s.ShipperID = ShipperID AND s.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspDeleteShipper(IN ShipperID int, IN TimeStamp binary(8))
BEGIN
  DELETE s FROM Shippers s WHERE s.ShipperID = ShipperID AND s.TimeStamp = TimeStamp;
END//

-- The new OrderID comes back in the OrderID parameter.
CREATE PROCEDURE uspInsertOrder(IN CustomerID nchar(5), IN EmployeeID int, IN OrderDate datetime, IN RequiredDate datetime,
  IN ShippedDate datetime, IN ShipVia int, IN Freight decimal(19,4), IN ShipName nvarchar(40), IN ShipAddress nvarchar(60),
  IN ShipCity nvarchar(15), IN ShipRegion nvarchar(15), IN ShipPostalCode nvarchar(10), IN ShipCountry nvarchar(15),
  INOUT OrderID int)
BEGIN
  INSERT INTO Orders (CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName,
    ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry)
  VALUES (CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName,
    ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry);
  SET OrderID = LAST_INSERT_ID();
END//

CREATE PROCEDURE uspUpdateOrder(IN CustomerID nchar(5), IN EmployeeID int, IN OrderDate datetime, IN RequiredDate datetime,
  IN ShippedDate datetime, IN ShipVia int, IN Freight decimal(19,4), IN ShipName nvarchar(40), IN ShipAddress nvarchar(60),
  IN ShipCity nvarchar(15), IN ShipRegion nvarchar(15), IN ShipPostalCode nvarchar(10), IN ShipCountry nvarchar(15),
  IN OrderID int, IN TimeStamp binary(8))
BEGIN
  UPDATE Orders o SET o.CustomerID = CustomerID, o.EmployeeID = EmployeeID, o.OrderDate = OrderDate,
    o.RequiredDate = RequiredDate, o.ShippedDate = ShippedDate, o.ShipVia = ShipVia, o.Freight = Freight,
    o.ShipName = ShipName, o.ShipAddress = ShipAddress, o.ShipCity = ShipCity, o.ShipRegion = ShipRegion,
    o.ShipPostalCode = ShipPostalCode, o.ShipCountry = ShipCountry
  WHERE o.OrderID = OrderID AND o.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspDeleteOrder(IN OrderID int, IN TimeStamp binary(8))
BEGIN
  DELETE o FROM Orders o WHERE o.OrderID = OrderID AND o.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspInsertOrder_Detail(IN OrderID int, IN ProductID int, IN UnitPrice decimal(19,4), IN Quantity smallint, IN Discount float)
BEGIN
  INSERT INTO `Order Details` (OrderID, ProductID, UnitPrice, Quantity, Discount)
  VALUES (OrderID, ProductID, UnitPrice, Quantity, Discount);
END//

CREATE PROCEDURE uspUpdateOrder_Detail(IN ProductID int, IN UnitPrice decimal(19,4), IN Quantity smallint, IN Discount float,
  IN OrderID int, IN TimeStamp binary(8))
BEGIN
  UPDATE `Order Details` d SET d.UnitPrice = UnitPrice, d.Quantity = Quantity, d.Discount = Discount
  WHERE d.OrderID = OrderID AND d.ProductID = ProductID AND d.TimeStamp = TimeStamp;
END//

CREATE PROCEDURE uspDeleteOrder_Detail(IN OrderID int, IN ProductID int, IN TimeStamp binary(8))
BEGIN
  DELETE d FROM `Order Details` d WHERE d.OrderID = OrderID AND d.ProductID = ProductID AND d.TimeStamp = TimeStamp;
END//

DELIMITER ;
