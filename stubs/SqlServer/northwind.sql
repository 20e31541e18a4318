-- Seed of the SQL Server stand-in: the Northwind tables and columns that the program reads.
CREATE TABLE customers (CustomerID TEXT PRIMARY KEY, ContactName TEXT);
CREATE TABLE employees (EmployeeID INTEGER PRIMARY KEY, FirstName TEXT, LastName TEXT, HireDate TEXT);
CREATE TABLE orders (OrderID INTEGER PRIMARY KEY, CustomerID TEXT, OrderDate TEXT);
INSERT INTO customers VALUES ('ALFKI', 'Maria Anders'), ('ANATR', 'Ana Trujillo'), ('ANTON', 'Antonio Moreno'),
    ('AROUT', 'Thomas Hardy'), ('BERGS', 'Christina Berglund');
INSERT INTO employees VALUES (1, 'Nancy', 'Davolio', '1992-05-01T00:00:00'), (2, 'Andrew', 'Fuller', '1992-08-14T00:00:00'),
    (3, 'Janet', 'Leverling', '1992-04-01T00:00:00'), (4, 'Margaret', 'Peacock', '1993-05-03T00:00:00'),
    (5, 'Steven', 'Buchanan', '1993-10-17T00:00:00'), (6, 'Michael', 'Suyama', '1993-10-17T00:00:00');
INSERT INTO orders VALUES (10643, 'ALFKI', '1997-08-25T00:00:00'), (10692, 'ALFKI', '1997-10-03T00:00:00'),
    (10702, 'ALFKI', '1997-10-13T00:00:00'), (10308, 'ANATR', '1996-09-18T00:00:00'), (10625, 'ANATR', '1997-08-08T00:00:00'),
    (10365, 'ANTON', '1996-11-27T00:00:00'), (10355, 'AROUT', '1996-11-15T00:00:00');
