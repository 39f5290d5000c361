CREATE TABLE IF NOT EXISTS Customers (
    cust_pk INTEGER PRIMARY KEY,
    cust_LastName TEXT,
    cust_FirstName TEXT
);
