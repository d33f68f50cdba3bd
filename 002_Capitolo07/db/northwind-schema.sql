-- Northwind tables on MariaDB, standing in for the SQL Server database: the columns of the
-- Customer and Product classes in Model.vb, as Model.ssdl maps them.
CREATE DATABASE IF NOT EXISTS northwind CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'nw'@'127.0.0.1' IDENTIFIED BY 'nwpass';
GRANT ALL PRIVILEGES ON northwind.* TO 'nw'@'127.0.0.1';
USE northwind;
DROP TABLE IF EXISTS Products;
DROP TABLE IF EXISTS Customers;
CREATE TABLE Customers (
  CustomerID char(5) NOT NULL PRIMARY KEY,
  CompanyName varchar(40) NOT NULL,
  ContactName varchar(30) NULL,
  ContactTitle varchar(30) NULL,
  Address varchar(60) NULL,
  City varchar(15) NULL,
  Region varchar(15) NULL,
  PostalCode varchar(10) NULL,
  Country varchar(15) NULL,
  Phone varchar(24) NULL,
  Fax varchar(24) NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE Products (
  ProductID int NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ProductName varchar(40) NOT NULL,
  SupplierID int NULL,
  CategoryID int NULL,
  QuantityPerUnit varchar(20) NULL,
  UnitPrice decimal(19,4) NULL DEFAULT 0,
  UnitsInStock smallint NULL DEFAULT 0,
  UnitsOnOrder smallint NULL DEFAULT 0,
  ReorderLevel smallint NULL DEFAULT 0,
  Discontinued bit(1) NOT NULL DEFAULT b'0'
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
