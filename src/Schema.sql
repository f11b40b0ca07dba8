-- The tables the data repair tool reads and writes, with the columns it uses (MariaDB / MySQL).
CREATE TABLE Transactions (
    TransID INT AUTO_INCREMENT PRIMARY KEY,
    CustomerID INT,
    CompanyID INT,
    BankID INT,
    TransDate DATETIME,
    UserName VARCHAR(50),
    TransactionNo VARCHAR(50)
);
CREATE TABLE Checks (TransID INT);
CREATE TABLE Customers (CustomerID INT PRIMARY KEY, CustomerLast VARCHAR(50), CustomerFirst VARCHAR(50));
CREATE TABLE Company (CompanyID INT PRIMARY KEY, CompanyName VARCHAR(100));
CREATE TABLE CustBanks (UID INT PRIMARY KEY, BankID INT);
CREATE TABLE Banks (BankID INT PRIMARY KEY, BankName VARCHAR(100));
-- UserType 1 is Administrator.
CREATE TABLE Users (
    UID INT AUTO_INCREMENT PRIMARY KEY,
    UserName VARCHAR(50) UNIQUE,
    Password VARCHAR(100) BINARY,
    UserType INT
);
