-- The program's login role, its database and the Customer table with a few customers.
-- Run as the postgres superuser: su postgres -c "psql -v ON_ERROR_STOP=1" < src/Customer.sql
SELECT 'CREATE ROLE winapp LOGIN PASSWORD ''winapp''' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'winapp') \gexec
SELECT 'CREATE DATABASE winapp OWNER winapp' WHERE NOT EXISTS (SELECT FROM pg_database WHERE datname = 'winapp') \gexec
\connect winapp
SET ROLE winapp;
DROP TABLE IF EXISTS customer;
CREATE TABLE customer (
    customer_id serial PRIMARY KEY,
    name text NOT NULL,
    city text,
    phone text
);
COPY customer (name, city, phone) FROM stdin WITH (FORMAT csv);
Ann Archer,Leeds,0113 496 0101
Ben Brook,York,01904 496 202
Cara Cole,Hull,01482 496 303
\.
