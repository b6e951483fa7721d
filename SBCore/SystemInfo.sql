-- The main program's SystemInfo table: one value for each setting name.
CREATE TABLE IF NOT EXISTS SystemInfo (
    Name  varchar(100) PRIMARY KEY,
    Value varchar(255)
);
