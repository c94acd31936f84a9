CREATE TABLE Articoli (ID_SYS INT PRIMARY KEY, Codice NVARCHAR(20), Descrizione NVARCHAR(100), Prezzo DECIMAL(10, 2));
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (1, 'A01', 'Acqua naturale', 1.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (2, 'P01', 'Pizza margherita', 6.50);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (3, 'P02', 'Pizza marinara', 5.00);
INSERT INTO Articoli (ID_SYS, Codice, Descrizione, Prezzo) VALUES (4, 'T01', 'Tiramisù', 4.50);
