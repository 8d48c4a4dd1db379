-- The clinic database (MariaDB), in its plainest form: the tables, views and seed rows that the
-- program's SQL names. Loaded by scripts/start-db.sh when the database is new.
-- The server runs with lower_case_table_names=1 and an empty sql_mode, so the SQL may spell a
-- table in any case (PATIENT_DETAILS, Patient_Details, patient_details are one table).
-- Not here on purpose: PackageData, PackageDetailes and PackageTemp, which PackageForm creates
-- itself (CREATE TABLE in a Try, or DROP then CREATE).

-- Settings: the program reads the first row only.
CREATE TABLE setup (
  setup_id INT PRIMARY KEY,
  setup_patient_file_no INT,
  setup_patient_file_prefix VARCHAR(255)
);

-- Providers and staff. Doctor lists leave out emp_designation 2. emp_dayoff holds day codes
-- joined with "|" (0 Saturday .. 6 Friday); emp_appointment is the slot-length code
-- (0=10, 1=15, 2=20, 3=30, 4=60 minutes).
CREATE TABLE EMPLOYEES (
  empId INT AUTO_INCREMENT PRIMARY KEY,
  emp_firstname VARCHAR(255),
  emp_lastname VARCHAR(255),
  emp_designation INT,
  emp_dayoff VARCHAR(255),
  emp_starttime TIME,
  emp_closetime TIME,
  emp_appointment INT,
  emp_Break_from TIME,
  emp_Break_to TIME
);

-- Lookup lists
CREATE TABLE TITLES (TitleId INT PRIMARY KEY, Title VARCHAR(255));
CREATE TABLE SEX (SexId INT PRIMARY KEY, Sex VARCHAR(255));
CREATE TABLE PATIENT_NATIONALITY (locationId INT PRIMARY KEY, location VARCHAR(255));
-- Country: the nationalities under the names the customer grid joins (countryId is locationId).
CREATE VIEW Country AS SELECT locationId AS countryId, locationId, location AS Location FROM PATIENT_NATIONALITY;
CREATE TABLE Patient_Insurances (InsId INT PRIMARY KEY, Ins_name VARCHAR(255));
CREATE TABLE Referral (refId INT PRIMARY KEY, ref_name VARCHAR(255));
CREATE TABLE groubs (groub_id INT PRIMARY KEY, groub_name VARCHAR(255));
CREATE TABLE Genitic (Id INT PRIMARY KEY, Genitic VARCHAR(255));
CREATE TABLE DISEASES (diseaseId INT PRIMARY KEY, disease_name VARCHAR(255));
CREATE TABLE Marital_status (Id INT PRIMARY KEY, Marital VARCHAR(255));
CREATE TABLE App_Status (StatusId INT PRIMARY KEY, Status VARCHAR(255), Color INT);

-- Patients
CREATE TABLE PATIENT_DETAILS (
  patientId INT AUTO_INCREMENT PRIMARY KEY,
  patient_regno VARCHAR(255),
  patient_title INT,
  patient_firstname VARCHAR(255),
  patient_mi VARCHAR(255),
  patient_lastname VARCHAR(255),
  patient_phone VARCHAR(255),
  patient_fax VARCHAR(255),
  patient_mobile VARCHAR(255),
  patient_sex INT,
  patient_doctor INT,
  patient_dob DATE,
  patient_entrydate DATE,
  patient_address1 VARCHAR(255),
  patient_address2 VARCHAR(255),
  patient_zip VARCHAR(255),
  patient_city VARCHAR(255),
  patient_state VARCHAR(255),
  patient_country INT,
  patient_nationality INT,
  patient_email VARCHAR(255),
  patient_insurance INT,
  patient_insurance_no VARCHAR(255),
  patient_reference INT,
  patient_group INT,
  patient_medication TEXT,
  patient_disease VARCHAR(255),
  patient_genitic INT,
  patient_image VARCHAR(255),
  patinet_notes TEXT,
  patient_marital INT,
  patient_employeer VARCHAR(255),
  patient_occupation VARCHAR(255),
  patient_status INT,
  patient_Blood VARCHAR(255)
);
CREATE TABLE patient_diseases (patientid INT, diseaseid INT);
-- Patient ids of the last list search, tagged with the search mode (RelID 0..4).
CREATE TABLE PatientRelation (RelID INT, patientId INT);
CREATE TABLE RXPhotos (patientId INT);

-- Visits (medical records and prescriptions)
CREATE TABLE RX (
  rxId INT AUTO_INCREMENT PRIMARY KEY,
  rx_patient INT,
  rx_doctor INT,
  rx_visited_date DATE,
  rx_weight DOUBLE,
  rx_height DOUBLE,
  rx_pulse DOUBLE,
  rx_respiration DOUBLE,
  rx_systolic DOUBLE,
  rx_diastolic DOUBLE,
  rx_temperator DOUBLE,
  rx_tempchk INT,
  rx_complaints TEXT,
  rx_tests TEXT,
  rx_results TEXT,
  rx_diagnosis INT,
  rx_diagnosistxt TEXT,
  rx_pres TEXT,
  rx_weightch INT,
  Treate TEXT,
  rx_hieghtchk INT
);
CREATE TABLE ICD9 (
  id INT AUTO_INCREMENT PRIMARY KEY,
  code VARCHAR(255),
  description VARCHAR(255),
  valid VARCHAR(255)
);

-- Appointments, provider holidays and follow-up calls
CREATE TABLE appointments (
  appId INT AUTO_INCREMENT PRIMARY KEY,
  app_patientId INT,
  app_doctor INT,
  app_status INT,
  app_date_created DATE,
  app_date_modified DATE,
  app_time_from TIME,
  app_time_to TIME,
  Notes TEXT
);
-- options: 1 dates DateFrom..DateTo, 2 same days every month, 3 same days from DateFrom on.
-- ApplyTo holds provider ids joined with ",".
CREATE TABLE Holidays (options INT, DateFrom DATE, DateTo DATE, ApplyTo VARCHAR(255));
-- The appointment form drops and re-creates this table; it must exist for the first DROP.
CREATE TABLE TIMINGS (Id INT AUTO_INCREMENT PRIMARY KEY, Time_From TIME, Time_To TIME);
CREATE TABLE followup_call (
  follow_id INT AUTO_INCREMENT PRIMARY KEY,
  follow_patientid INT,
  follow_doctorid INT,
  follow_date DATE,
  follow_time TIME,
  follow_notes TEXT
);

-- Invoices, charges, products and sales
CREATE TABLE invoices (inv_id INT PRIMARY KEY, inv_patientId INT, inv_date DATE);
CREATE TABLE Inv_amounts (inv_id INT);
CREATE TABLE inv_payments (inv_id INT);
CREATE TABLE inv_treatments (inv_id INT, inv_treatid INT, inv_qty INT);
-- Charge_Id 0 is a service (named by treat_name), 1 a product (named by Products.Item_Name).
CREATE TABLE Treatments (
  treatId INT PRIMARY KEY,
  treat_name VARCHAR(255),
  treat_price DOUBLE,
  Charge_Id INT,
  Product_Id INT
);
CREATE TABLE Products (Product_Id INT PRIMARY KEY, Item_Name VARCHAR(255));
CREATE TABLE dispense (Patient_Id INT);

-- Seed rows
INSERT INTO setup (setup_id, setup_patient_file_no, setup_patient_file_prefix)
  VALUES (1, 2, '');
INSERT INTO EMPLOYEES (empId, emp_firstname, emp_lastname, emp_designation, emp_dayoff,
    emp_starttime, emp_closetime, emp_appointment, emp_Break_from, emp_Break_to)
  VALUES (1, 'Clinic', 'Doctor', 1, '', '09:00:00', '17:00:00', 3, '13:00:00', '14:00:00');
-- The status list is loaded unordered and its position is stored as app_status, so the ids
-- follow the list order. Color is read as an ARGB integer.
INSERT INTO App_Status (StatusId, Status, Color) VALUES
  (1, 'Booked', -16744448),
  (2, 'Waiting', -256),
  (3, 'Cancelled', -65536);
-- The quick registration stores the sex list position (list ordered by name) as patient_sex,
-- so the ids follow alphabetical order.
INSERT INTO SEX (SexId, Sex) VALUES (1, 'Female'), (2, 'Male');
INSERT INTO TITLES (TitleId, Title) VALUES (1, 'Mr'), (2, 'Mrs'), (3, 'Ms'), (4, 'Miss'), (5, 'Dr');
-- Disease 28 is the default condition given to a patient made from the appointment form.
INSERT INTO DISEASES (diseaseId, disease_name) VALUES (28, 'None');
-- New nationalities get Max(locationId) + 1, which needs one row to start from.
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (1, 'Other');

-- Views the program drops and re-creates; each exists once so that the first DROP VIEW succeeds.
-- MaxVisit: latest visit date and visit count per patient and doctor.
CREATE VIEW MaxVisit AS SELECT rx_patient, Max(rx_visited_date) AS Max_date, Count(rx_patient) AS Count_visit, rx_doctor FROM RX GROUP BY rx_patient, rx_doctor;
-- PatDet: the patient list search ("Select * from Patient_Details " & SCond), without a condition.
CREATE VIEW PatDet AS SELECT * FROM Patient_Details;
-- Doctor_Pat_Visit: the prescription print query (SelectQ as that print resets it, Cond empty).
CREATE VIEW Doctor_Pat_Visit AS SELECT RX.rxid, RX.rx_patient, RX.rx_doctor, MaxVisit.Max_date FROM RX, MaxVisit WHERE RX.rx_patient = MaxVisit.rx_patient AND RX.rx_doctor = MaxVisit.rx_doctor AND MaxVisit.Max_date = RX.rx_visited_date;
-- reminder_follow: the follow-up reminder query, without its per-print doctor and date condition.
CREATE VIEW reminder_follow AS SELECT followup_call.follow_id, CONCAT(PATIENT_DETAILS.patient_firstname, ' ', PATIENT_DETAILS.patient_mi, ' ', PATIENT_DETAILS.patient_lastname) AS name, CONCAT(EMPLOYEES.emp_firstname, ' ', EMPLOYEES.emp_lastname) AS provider, followup_call.follow_date, followup_call.follow_time, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone, PATIENT_DETAILS.patient_email, followup_call.follow_notes FROM (followup_call INNER JOIN PATIENT_DETAILS ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid;
