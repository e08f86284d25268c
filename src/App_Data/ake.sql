CREATE TABLE Kund (user TEXT, pass TEXT);
