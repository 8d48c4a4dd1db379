-- The clinic database (MariaDB), in its plainest form: the tables, views and seed rows that the
-- program's SQL names. Loaded by scripts/start-db.sh when the database is new.
CREATE TABLE setup (setup_id INT PRIMARY KEY, setup_patient_file_no INT, setup_patient_file_prefix VARCHAR(20), setup_clinic_name VARCHAR(100));
INSERT INTO setup VALUES (1, 2, '', 'Clinic');
CREATE TABLE EMPLOYEES (EMPLOYEE_ID INT AUTO_INCREMENT PRIMARY KEY, EMPLOYEE_NAME VARCHAR(100));
INSERT INTO EMPLOYEES (EMPLOYEE_NAME) VALUES ('Doctor');
