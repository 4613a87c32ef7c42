-- The database that ExportarParaExcel reads: tables Categories and Products.
CREATE TABLE Categories (
    CategoryID INTEGER NOT NULL PRIMARY KEY,
    CategoryName NVARCHAR(15) NOT NULL,
    Description NVARCHAR(200) NULL
);

CREATE TABLE Products (
    ProductID INTEGER NOT NULL PRIMARY KEY,
    ProductName NVARCHAR(40) NOT NULL,
    CategoryID INTEGER NULL REFERENCES Categories (CategoryID),
    UnitPrice FLOAT NULL,
    ReorderLevel INTEGER NULL
);

INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES (1, 'Bebidas', 'Sucos, cafés, chás e refrigerantes');
INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES (2, 'Condimentos', 'Molhos, temperos e pastas');
INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES (3, 'Laticínios', 'Queijos, manteigas e iogurtes');
INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES (4, 'Grãos', 'Arroz, feijão, massas e cereais');

INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (1, 'Café torrado 500 g', 1, 18.9, 10);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (2, 'Suco de uva integral', 1, 12.5, 0);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (3, 'Molho de tomate', 2, 4.75, 5);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (4, 'Pimenta-do-reino moída', 2, 7.2, 25);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (5, 'Queijo minas frescal', 3, 29.9, 0);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (6, 'Manteiga com sal', 3, 11.4, 8);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (7, 'Saca de arroz 60 kg', 4, 1234.5, 30);
INSERT INTO Products (ProductID, ProductName, CategoryID, UnitPrice, ReorderLevel) VALUES (8, 'Feijão carioca 1 kg', 4, 8.99, 15);
