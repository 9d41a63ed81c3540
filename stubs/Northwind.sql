-- Sample data for the Jet OLE DB stand-in (stubs/OleDb.vb): sqlite3 Northwind.mdb < stubs/Northwind.sql
CREATE TABLE Categories (CategoryID INTEGER PRIMARY KEY, CategoryName TEXT);
CREATE TABLE Products (ProductID INTEGER PRIMARY KEY, ProductName TEXT, CategoryID INTEGER REFERENCES Categories, QuantityPerUnit TEXT, UnitPrice REAL);
INSERT INTO Categories VALUES (1, 'Bebidas'), (2, 'Doces'), (3, 'Laticínios');
INSERT INTO Products VALUES
  (1, 'Café', 1, '10 pacotes de 500 g', 18),
  (2, 'Goiabada', 2, '12 latas de 600 g', 21),
  (3, 'Guaraná', 1, '24 latas de 350 ml', 14),
  (4, 'Doce de leite', 2, '6 potes de 400 g', 16);
