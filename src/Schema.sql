-- The CyveNia tables, in SQLite.
CREATE TABLE Department (
    DepartmentNo TEXT PRIMARY KEY,
    DepartmentName TEXT,
    Explanations TEXT
);

CREATE TABLE ProductTree (
    ID0 INTEGER PRIMARY KEY,
    PARENT_ID INTEGER,
    Category TEXT,
    Owner TEXT,
    Created DATETIME,
    Note TEXT
);

CREATE TABLE Customer (ID0 INTEGER PRIMARY KEY);

CREATE TABLE MaintenanceMandatoryRequestBreakdown (ID0 INTEGER PRIMARY KEY);
