CREATE TABLE Articoli (ID_SYS INT PRIMARY KEY, Codice NVARCHAR(20), Descrizione NVARCHAR(100), Prezzo DECIMAL(10, 2));
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (1, 'A01', 'Acqua naturale 0,5 l', 1.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (2, 'B01', 'Birra alla spina', 4.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (3, 'C01', 'Caffè espresso', 1.20);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (4, 'P01', 'Pizza margherita', 6.50);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (5, 'P02', 'Pizza marinara', 5.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (6, 'P03', 'Pizza quattro stagioni', 8.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (7, 'S01', 'Spaghetti alla carbonara', 9.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (8, 'T01', 'Tiramisù', 4.50);
