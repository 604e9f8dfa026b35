CREATE TABLE CRMIssue (
    Slno INTEGER PRIMARY KEY,
    IssueName VARCHAR(10) NOT NULL CHECK (length(IssueName) <= 10),
    Description VARCHAR(500) NOT NULL CHECK (length(Description) <= 500),
    Active CHAR(1) NOT NULL CHECK (Active IN ('Y', 'N'))
);
