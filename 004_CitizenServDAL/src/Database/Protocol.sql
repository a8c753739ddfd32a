-- CitizenServ: tables of the protocol database read through Globals.Prot_ConString (T-SQL).
CREATE TABLE Prot_Dieyth (D_ID int PRIMARY KEY, D_Descr nvarchar(100));
CREATE TABLE Prot_Status (S_ID int PRIMARY KEY, S_Descr nvarchar(100));
CREATE TABLE Prot_Ypiresia (Y_ID int PRIMARY KEY, Y_Descr nvarchar(100));
CREATE TABLE Prot_Department (Dep_ID int PRIMARY KEY, Dep_Descr nvarchar(100), Y_ID int);
CREATE TABLE Prot_Folder (F_ID int PRIMARY KEY, F_Descr nvarchar(100));
CREATE TABLE Prot_SubFolder (SF_ID int PRIMARY KEY, SF_Descr nvarchar(100), F_ID int);
CREATE TABLE Prot_Key (K_ID int PRIMARY KEY, K_Descr nvarchar(100));
GO
INSERT INTO Prot_Dieyth (D_ID, D_Descr) VALUES (1, N'Διεύθυνση Διοικητικών Υπηρεσιών');
INSERT INTO Prot_Status (S_ID, S_Descr) VALUES (1, N'Εισερχόμενο');
INSERT INTO Prot_Status (S_ID, S_Descr) VALUES (2, N'Εξερχόμενο');
INSERT INTO Prot_Ypiresia (Y_ID, Y_Descr) VALUES (1, N'Γραφείο Εξυπηρέτησης Πολίτη');
INSERT INTO Prot_Department (Dep_ID, Dep_Descr, Y_ID) VALUES (1, N'Τμήμα Πρωτοκόλλου', 1);
INSERT INTO Prot_Folder (F_ID, F_Descr) VALUES (1, N'Αιτήσεις Πολιτών');
INSERT INTO Prot_SubFolder (SF_ID, SF_Descr, F_ID) VALUES (1, N'Πιστοποιητικά', 1);
INSERT INTO Prot_Key (K_ID, K_Descr) VALUES (1, N'Αίτηση');
GO
