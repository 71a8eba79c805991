-- The database that the site reads through the mapper: tables with a few sample rows, and one view
-- per entry of the site's view list, named as that entry and as the persistent class it fills.

CREATE TABLE Category (
    categoryID INTEGER PRIMARY KEY,
    categoryName TEXT NOT NULL
);

CREATE TABLE Supplier (
    supplierID INTEGER PRIMARY KEY,
    companyName TEXT NOT NULL,
    contactName TEXT,
    city TEXT,
    country TEXT
);

-- Columns named as Product's fields; category and supplier hold the keys of the rows they refer to.
CREATE TABLE Product (
    productID INTEGER PRIMARY KEY,
    productName TEXT NOT NULL,
    supplier INTEGER REFERENCES Supplier (supplierID),
    category INTEGER REFERENCES Category (categoryID),
    quantityPerUnit TEXT,
    unitPrice DECIMAL NOT NULL,
    unitsInStock INTEGER NOT NULL,
    unitsOnOrder INTEGER NOT NULL,
    reorderLevel INTEGER NOT NULL,
    discontinued INTEGER NOT NULL
);

CREATE TABLE Customer (
    customerID TEXT PRIMARY KEY,
    companyName TEXT NOT NULL,
    contactName TEXT,
    city TEXT,
    country TEXT
);

CREATE TABLE Orders (
    orderID INTEGER PRIMARY KEY,
    customerID TEXT NOT NULL REFERENCES Customer (customerID),
    orderDate DATE NOT NULL,
    shippedDate DATE,
    freight DECIMAL NOT NULL
);

CREATE TABLE OrderLine (
    orderID INTEGER NOT NULL REFERENCES Orders (orderID),
    productID INTEGER NOT NULL REFERENCES Product (productID),
    unitPrice DECIMAL NOT NULL,
    quantity INTEGER NOT NULL,
    discount REAL NOT NULL,
    PRIMARY KEY (orderID, productID)
);

INSERT INTO Category VALUES
    (1, 'Beverages'),
    (2, 'Condiments'),
    (3, 'Confections'),
    (4, 'Dairy Products');

INSERT INTO Supplier VALUES
    (1, 'Exotic Liquids', 'Charlotte Cooper', 'London', 'UK'),
    (2, 'New Orleans Cajun Delights', 'Shelley Burke', 'New Orleans', 'USA'),
    (3, 'Specialty Biscuits, Ltd.', 'Peter Wilson', 'Manchester', 'UK'),
    (4, 'Formaggi Fortini s.r.l.', 'Elio Rossi', 'Ravenna', 'Italy');

INSERT INTO Product VALUES
    (1, 'Chai', 1, 1, '10 boxes x 20 bags', 18.00, 39, 0, 10, 0),
    (2, 'Chang', 1, 1, '24 - 12 oz bottles', 19.00, 17, 40, 25, 0),
    (3, 'Aniseed Syrup', 1, 2, '12 - 550 ml bottles', 10.00, 13, 70, 25, 0),
    (4, 'Cajun Seasoning', 2, 2, '48 - 6 oz jars', 22.00, 53, 0, 0, 0),
    (5, 'Gumbo Mix', 2, 2, '36 boxes', 21.35, 0, 0, 0, 1),
    (6, 'Teatime Biscuits', 3, 3, '10 boxes x 12 pieces', 9.20, 25, 0, 5, 0),
    (7, 'Scones', 3, 3, '24 pkgs. x 4 pieces', 10.00, 3, 40, 5, 0),
    (8, 'Mascarpone', 4, 4, '24 - 200 g pkgs.', 32.00, 9, 0, 25, 0),
    (9, 'Raclette', 4, 4, '12 - 250 g pkgs.', 55.00, 79, 0, 0, 0);

INSERT INTO Customer VALUES
    ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Berlin', 'Germany'),
    ('AROUT', 'Around the Horn', 'Thomas Hardy', 'London', 'UK'),
    ('BONAP', 'Bon app''', 'Laurence Lebihan', 'Marseille', 'France'),
    ('SAVEA', 'Save-a-lot Markets', 'Jose Pavarotti', 'Boise', 'USA');

INSERT INTO Orders VALUES
    (10248, 'ALFKI', '1996-07-04', '1996-07-16', 32.38),
    (10249, 'AROUT', '1996-11-05', '1996-11-10', 11.61),
    (10250, 'BONAP', '1996-12-27', '1997-01-03', 65.83),
    (10251, 'SAVEA', '1997-03-15', '1997-03-22', 41.34),
    (10252, 'AROUT', '1997-05-20', '1997-05-27', 51.30),
    (10253, 'ALFKI', '1997-08-11', '1997-08-17', 58.17),
    (10254, 'SAVEA', '1997-11-03', '1997-11-10', 22.98),
    (10255, 'BONAP', '1997-12-29', '1998-01-06', 148.33),
    (10256, 'ALFKI', '1998-04-20', NULL, 13.97);

INSERT INTO OrderLine VALUES
    (10248, 1, 18.00, 12, 0),
    (10248, 6, 9.20, 10, 0),
    (10249, 3, 10.00, 9, 0),
    (10249, 9, 55.00, 40, 0),
    (10250, 2, 19.00, 10, 0),
    (10250, 8, 32.00, 35, 0.15),
    (10251, 9, 55.00, 50, 0),
    (10251, 4, 22.00, 6, 0.05),
    (10252, 1, 18.00, 20, 0),
    (10252, 7, 10.00, 15, 0.1),
    (10253, 2, 19.00, 30, 0),
    (10253, 6, 9.20, 20, 0),
    (10254, 9, 55.00, 40, 0),
    (10254, 1, 18.00, 30, 0),
    (10254, 3, 10.00, 12, 0),
    (10255, 8, 32.00, 25, 0.1),
    (10255, 5, 21.35, 8, 0),
    (10256, 4, 22.00, 15, 0);

-- Order lines, priced after discount.
CREATE VIEW OrderDetailsExtended AS
    SELECT l.orderID, l.productID, p.productName, l.unitPrice, l.quantity, l.discount,
        ROUND(l.unitPrice * l.quantity * (1 - l.discount), 2) AS extendedPrice
    FROM OrderLine l JOIN Product p ON p.productID = l.productID;

CREATE VIEW OrderSubtotal AS
    SELECT orderID, ROUND(SUM(extendedPrice), 2) AS subtotal
    FROM OrderDetailsExtended GROUP BY orderID;

CREATE VIEW AlphabeticalListOfProduct AS
    SELECT p.productID, p.productName, c.categoryName, p.quantityPerUnit, p.unitPrice, p.unitsInStock
    FROM Product p JOIN Category c ON c.categoryID = p.category
    WHERE p.discontinued = 0 ORDER BY p.productName;

CREATE VIEW CurrentProductList AS
    SELECT productID, productName FROM Product WHERE discontinued = 0 ORDER BY productName;

CREATE VIEW ProductsAboveAveragePrice AS
    SELECT productName, unitPrice FROM Product
    WHERE unitPrice > (SELECT AVG(unitPrice) FROM Product) ORDER BY unitPrice DESC;

CREATE VIEW ProductsByCategory AS
    SELECT c.categoryName, p.productName, p.quantityPerUnit, p.unitsInStock
    FROM Product p JOIN Category c ON c.categoryID = p.category
    WHERE p.discontinued = 0 ORDER BY c.categoryName, p.productName;

CREATE VIEW CustomerAndSuppliersByCity AS
    SELECT city, companyName, contactName, 'Customers' AS relationship FROM Customer
    UNION
    SELECT city, companyName, contactName, 'Suppliers' FROM Supplier
    ORDER BY city, companyName;

CREATE VIEW OrdersQry AS
    SELECT o.orderID, o.customerID, c.companyName, c.city, c.country, o.orderDate, o.shippedDate, o.freight
    FROM Orders o JOIN Customer c ON c.customerID = o.customerID;

CREATE VIEW Invoice AS
    SELECT o.orderID, c.companyName AS customerName, o.orderDate, o.shippedDate, d.productID,
        d.productName, d.unitPrice, d.quantity, d.discount, d.extendedPrice, o.freight
    FROM Orders o JOIN Customer c ON c.customerID = o.customerID
    JOIN OrderDetailsExtended d ON d.orderID = o.orderID;

-- Orders placed in 1997, one row per customer.
CREATE VIEW QuarterlyOrder AS
    SELECT DISTINCT c.customerID, c.companyName, c.city, c.country
    FROM Customer c JOIN Orders o ON o.customerID = c.customerID
    WHERE o.orderDate BETWEEN '1997-01-01' AND '1997-12-31';

-- Sales shipped in 1997.
CREATE VIEW ProductSalesFor1997 AS
    SELECT c.categoryName, p.productName, ROUND(SUM(d.extendedPrice), 2) AS productSales
    FROM Orders o JOIN OrderDetailsExtended d ON d.orderID = o.orderID
    JOIN Product p ON p.productID = d.productID JOIN Category c ON c.categoryID = p.category
    WHERE o.shippedDate BETWEEN '1997-01-01' AND '1997-12-31'
    GROUP BY c.categoryName, p.productName;

CREATE VIEW CategorySalesFor1997 AS
    SELECT categoryName, ROUND(SUM(productSales), 2) AS categorySales
    FROM ProductSalesFor1997 GROUP BY categoryName;

-- Sales of orders placed in 1997.
CREATE VIEW SalesByCategory AS
    SELECT c.categoryID, c.categoryName, p.productName, ROUND(SUM(d.extendedPrice), 2) AS productSales
    FROM Orders o JOIN OrderDetailsExtended d ON d.orderID = o.orderID
    JOIN Product p ON p.productID = d.productID JOIN Category c ON c.categoryID = p.category
    WHERE o.orderDate BETWEEN '1997-01-01' AND '1997-12-31'
    GROUP BY c.categoryID, c.categoryName, p.productName;

-- Orders shipped in 1997 whose subtotal passes 2500.
CREATE VIEW SalesTotalsByAmount AS
    SELECT s.subtotal AS saleAmount, o.orderID, c.companyName, o.shippedDate
    FROM Orders o JOIN OrderSubtotal s ON s.orderID = o.orderID
    JOIN Customer c ON c.customerID = o.customerID
    WHERE s.subtotal > 2500 AND o.shippedDate BETWEEN '1997-01-01' AND '1997-12-31';

CREATE VIEW SummaryOfSalesByQuarter AS
    SELECT CAST(strftime('%Y', o.shippedDate) AS INTEGER) AS year,
        (CAST(strftime('%m', o.shippedDate) AS INTEGER) + 2) / 3 AS quarter,
        COUNT(*) AS orderCount, ROUND(SUM(s.subtotal), 2) AS sales
    FROM Orders o JOIN OrderSubtotal s ON s.orderID = o.orderID
    WHERE o.shippedDate IS NOT NULL
    GROUP BY year, quarter;

CREATE VIEW SummaryOfSalesByYear AS
    SELECT CAST(strftime('%Y', o.shippedDate) AS INTEGER) AS year,
        COUNT(*) AS orderCount, ROUND(SUM(s.subtotal), 2) AS sales
    FROM Orders o JOIN OrderSubtotal s ON s.orderID = o.orderID
    WHERE o.shippedDate IS NOT NULL
    GROUP BY year;
