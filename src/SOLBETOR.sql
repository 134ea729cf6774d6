CREATE TABLE UserCode (Users nvarchar(50) NOT NULL PRIMARY KEY, Password nvarchar(50) NOT NULL, Aktif bit NOT NULL, UpperWord bit NOT NULL);
CREATE TABLE Antet (AntetImage image);
INSERT INTO UserCode (Users, Password, Aktif, UpperWord) VALUES ('ADMINISTRATOR', 'admin', 1, 0);
