-- A small part of the Northwind sample database for the grid, tab strip and report pages.
-- Global.asax runs it into App_Data/Northwind.db (SQLite) when the site starts without that file.
CREATE TABLE Categories (CategoryID INTEGER PRIMARY KEY, CategoryName TEXT NOT NULL, Description TEXT);
INSERT INTO Categories VALUES
 (1, 'Beverages', 'Soft drinks, coffees, teas, beers, and ales'),
 (2, 'Condiments', 'Sweet and savory sauces, relishes, spreads, and seasonings'),
 (3, 'Confections', 'Desserts, candies, and sweet breads'),
 (4, 'Dairy Products', 'Cheeses'),
 (5, 'Grains/Cereals', 'Breads, crackers, pasta, and cereal'),
 (6, 'Meat/Poultry', 'Prepared meats'),
 (7, 'Produce', 'Dried fruit and bean curd'),
 (8, 'Seafood', 'Seaweed and fish');

CREATE TABLE Suppliers (SupplierID INTEGER PRIMARY KEY, CompanyName TEXT NOT NULL, City TEXT, Country TEXT);
INSERT INTO Suppliers VALUES
 (1, 'Exotic Liquids', 'London', 'UK'),
 (2, 'New Orleans Cajun Delights', 'New Orleans', 'USA'),
 (3, 'Grandma Kelly''s Homestead', 'Ann Arbor', 'USA'),
 (4, 'Tokyo Traders', 'Tokyo', 'Japan'),
 (5, 'Cooperativa de Quesos ''Las Cabras''', 'Oviedo', 'Spain'),
 (6, 'Mayumi''s', 'Osaka', 'Japan'),
 (7, 'Pavlova, Ltd.', 'Melbourne', 'Australia'),
 (8, 'Specialty Biscuits, Ltd.', 'Manchester', 'UK'),
 (9, 'PB Knäckebröd AB', 'Göteborg', 'Sweden'),
 (10, 'Refrescos Americanas LTDA', 'Sao Paulo', 'Brazil');

CREATE TABLE Products (ProductID INTEGER PRIMARY KEY, ProductName TEXT NOT NULL, SupplierID INTEGER REFERENCES Suppliers,
 CategoryID INTEGER REFERENCES Categories, QuantityPerUnit TEXT, UnitPrice NUMERIC, UnitsInStock INTEGER, Discontinued INTEGER NOT NULL DEFAULT 0);
INSERT INTO Products VALUES
 (1, 'Chai', 1, 1, '10 boxes x 20 bags', 18, 39, 0),
 (2, 'Chang', 1, 1, '24 - 12 oz bottles', 19, 17, 0),
 (3, 'Aniseed Syrup', 1, 2, '12 - 550 ml bottles', 10, 13, 0),
 (4, 'Chef Anton''s Cajun Seasoning', 2, 2, '48 - 6 oz jars', 22, 53, 0),
 (5, 'Chef Anton''s Gumbo Mix', 2, 2, '36 boxes', 21.35, 0, 1),
 (6, 'Grandma''s Boysenberry Spread', 3, 2, '12 - 8 oz jars', 25, 120, 0),
 (7, 'Uncle Bob''s Organic Dried Pears', 3, 7, '12 - 1 lb pkgs.', 30, 15, 0),
 (8, 'Northwoods Cranberry Sauce', 3, 2, '12 - 12 oz jars', 40, 6, 0),
 (9, 'Mishi Kobe Niku', 4, 6, '18 - 500 g pkgs.', 97, 29, 1),
 (10, 'Ikura', 4, 8, '12 - 200 ml jars', 31, 31, 0),
 (11, 'Queso Cabrales', 5, 4, '1 kg pkg.', 21, 22, 0),
 (12, 'Queso Manchego La Pastora', 5, 4, '10 - 500 g pkgs.', 38, 86, 0),
 (13, 'Konbu', 6, 8, '2 kg box', 6, 24, 0),
 (14, 'Tofu', 6, 7, '40 - 100 g pkgs.', 23.25, 35, 0),
 (15, 'Genen Shouyu', 6, 2, '24 - 250 ml bottles', 15.5, 39, 0),
 (16, 'Pavlova', 7, 3, '32 - 500 g boxes', 17.45, 29, 0),
 (17, 'Alice Mutton', 7, 6, '20 - 1 kg tins', 39, 0, 1),
 (18, 'Carnarvon Tigers', 7, 8, '16 kg pkg.', 62.5, 42, 0),
 (19, 'Teatime Chocolate Biscuits', 8, 3, '10 boxes x 12 pieces', 9.2, 25, 0),
 (20, 'Sir Rodney''s Marmalade', 8, 3, '30 gift boxes', 81, 40, 0),
 (21, 'Sir Rodney''s Scones', 8, 3, '24 pkgs. x 4 pieces', 10, 3, 0),
 (22, 'Gustaf''s Knäckebröd', 9, 5, '24 - 500 g pkgs.', 21, 104, 0),
 (23, 'Tunnbröd', 9, 5, '12 - 250 g pkgs.', 9, 61, 0),
 (24, 'Guaraná Fantástica', 10, 1, '12 - 355 ml cans', 4.5, 20, 1);

CREATE TABLE Customers (CustomerID TEXT PRIMARY KEY, CompanyName TEXT NOT NULL, ContactName TEXT, ContactTitle TEXT,
 Address TEXT, City TEXT, PostalCode TEXT, Country TEXT, Phone TEXT, Fax TEXT);
INSERT INTO Customers VALUES
 ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Sales Representative', 'Obere Str. 57', 'Berlin', '12209', 'Germany', '030-0074321', '030-0076545'),
 ('ANATR', 'Ana Trujillo Emparedados y helados', 'Ana Trujillo', 'Owner', 'Avda. de la Constitución 2222', 'México D.F.', '05021', 'Mexico', '(5) 555-4729', '(5) 555-3745'),
 ('ANTON', 'Antonio Moreno Taquería', 'Antonio Moreno', 'Owner', 'Mataderos 2312', 'México D.F.', '05023', 'Mexico', '(5) 555-3932', NULL),
 ('AROUT', 'Around the Horn', 'Thomas Hardy', 'Sales Representative', '120 Hanover Sq.', 'London', 'WA1 1DP', 'UK', '(171) 555-7788', '(171) 555-6750'),
 ('BERGS', 'Berglunds snabbköp', 'Christina Berglund', 'Order Administrator', 'Berguvsvägen 8', 'Luleå', 'S-958 22', 'Sweden', '0921-12 34 65', '0921-12 34 67'),
 ('BLAUS', 'Blauer See Delikatessen', 'Hanna Moos', 'Sales Representative', 'Forsterstr. 57', 'Mannheim', '68306', 'Germany', '0621-08460', '0621-08924'),
 ('BLONP', 'Blondesddsl père et fils', 'Frédérique Citeaux', 'Marketing Manager', '24, place Kléber', 'Strasbourg', '67000', 'France', '88.60.15.31', '88.60.15.32'),
 ('BOLID', 'Bólido Comidas preparadas', 'Martín Sommer', 'Owner', 'C/ Araquil, 67', 'Madrid', '28023', 'Spain', '(91) 555 22 82', '(91) 555 91 99');

CREATE TABLE Employees (EmployeeID INTEGER PRIMARY KEY, LastName TEXT NOT NULL, FirstName TEXT NOT NULL, Title TEXT, City TEXT, Country TEXT);
INSERT INTO Employees VALUES
 (1, 'Davolio', 'Nancy', 'Sales Representative', 'Seattle', 'USA'),
 (2, 'Fuller', 'Andrew', 'Vice President, Sales', 'Tacoma', 'USA'),
 (3, 'Leverling', 'Janet', 'Sales Representative', 'Kirkland', 'USA');

CREATE TABLE Orders (OrderID INTEGER PRIMARY KEY, CustomerID TEXT REFERENCES Customers, EmployeeID INTEGER REFERENCES Employees,
 OrderDate TEXT, ShipCity TEXT, ShipCountry TEXT);
INSERT INTO Orders VALUES
 (10248, 'ALFKI', 1, '1996-07-04', 'Berlin', 'Germany'),
 (10249, 'AROUT', 1, '1996-08-05', 'London', 'UK'),
 (10250, 'BOLID', 1, '1997-01-08', 'Madrid', 'Spain'),
 (10251, 'ALFKI', 1, '1997-03-08', 'Berlin', 'Germany'),
 (10252, 'BLONP', 2, '1996-07-09', 'Strasbourg', 'France'),
 (10253, 'BERGS', 2, '1996-10-10', 'Luleå', 'Sweden'),
 (10254, 'BLAUS', 2, '1997-02-11', 'Mannheim', 'Germany'),
 (10255, 'ANATR', 3, '1996-09-12', 'México D.F.', 'Mexico'),
 (10256, 'ANTON', 3, '1997-05-15', 'México D.F.', 'Mexico'),
 (10257, 'AROUT', 3, '1997-06-16', 'London', 'UK');

CREATE TABLE "Order Details" (OrderID INTEGER REFERENCES Orders, ProductID INTEGER REFERENCES Products, UnitPrice NUMERIC NOT NULL,
 Quantity INTEGER NOT NULL, Discount REAL NOT NULL DEFAULT 0, PRIMARY KEY (OrderID, ProductID));
INSERT INTO "Order Details" VALUES
 (10248, 11, 14, 12, 0), (10248, 1, 14.4, 10, 0),
 (10249, 14, 18.6, 9, 0), (10249, 18, 50, 40, 0),
 (10250, 10, 31, 10, 0), (10250, 20, 64.8, 35, 0.15),
 (10251, 22, 16.8, 6, 0.05), (10251, 2, 15.2, 15, 0),
 (10252, 20, 64.8, 40, 0.05), (10252, 16, 13.9, 25, 0.05),
 (10253, 13, 4.8, 20, 0), (10253, 7, 24, 42, 0),
 (10254, 24, 3.6, 15, 0.15), (10254, 12, 30.4, 21, 0),
 (10255, 2, 15.2, 20, 0), (10255, 16, 13.9, 35, 0),
 (10256, 3, 8, 30, 0), (10256, 9, 77.6, 12, 0),
 (10257, 1, 14.4, 25, 0), (10257, 6, 20, 6, 0);
