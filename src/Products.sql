-- The Products table that ProductsBO reads, in types SQLite takes, with a few sample products.
CREATE TABLE Products (
    prod_pk INT NOT NULL PRIMARY KEY,
    prod_SKU VARCHAR(20) NOT NULL,
    prod_Name NVARCHAR(100) NOT NULL,
    prod_Desc NVARCHAR(1000) NULL,
    prod_Price MONEY NOT NULL,
    prod_Image VARBINARY NULL,
    prod_IsActive BIT NOT NULL,
    prod_Created DATETIME NOT NULL,
    prod_Version INT NOT NULL
);

INSERT INTO Products VALUES (1, 'WID-100', 'Widget', 'A plain widget.', 4.95, NULL, 1, '2009-03-02 09:00:00', 1);
INSERT INTO Products VALUES (2, 'GAD-200', 'Gadget', 'No longer made.', 12.50, NULL, 0, '2009-03-02 09:05:00', 1);
INSERT INTO Products VALUES (3, 'GIZ-300', 'Gizmo', 'A gizmo for every desk.', 7.25, NULL, 1, '2009-03-03 14:30:00', 2);
INSERT INTO Products VALUES (4, 'SPR-400', 'Sprocket', 'Replaced by the Sprocket II.', 1.10, NULL, 0, '2009-03-04 11:15:00', 3);
INSERT INTO Products VALUES (5, 'SPR-401', 'Sprocket II', 'The new sprocket.', 1.35, NULL, 1, '2009-03-05 16:45:00', 1);
INSERT INTO Products VALUES (6, 'DOO-500', 'Doohickey', NULL, 3.00, NULL, 1, '2009-03-06 08:20:00', 1);
