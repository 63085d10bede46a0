CREATE TABLE Family (Name TEXT, Address TEXT, HomePhone TEXT, WorkPhone TEXT, Health TEXT, Insurance TEXT, InsurancePhone TEXT);
CREATE TABLE Doctor (Family TEXT, Name TEXT, Address1 TEXT, Address2 TEXT, Phone TEXT, Type TEXT, Date TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE Medication (Family TEXT, Medication TEXT, Dosage TEXT, Notes TEXT, Doctor TEXT, Pharmacy TEXT, Date TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE Illness (Family TEXT, Illness TEXT, Doctor TEXT, Notes TEXT, SecondDoctor TEXT, ThirdDoctor TEXT, Date TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE Surgery (Family TEXT, Surgery TEXT, Doctor TEXT, Notes TEXT, SecondDoctor TEXT, ThirdDoctor TEXT, Date TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE Notes (Family TEXT, Title TEXT, Notes TEXT, Date TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE Appointments (ID TEXT, Family TEXT, Doctor TEXT, Address TEXT, Date TEXT, Time TEXT, Phone TEXT, Reason TEXT, DateAdded TEXT, [Delete] TEXT, AddDate TEXT);
CREATE TABLE reg (Time1 TEXT);
