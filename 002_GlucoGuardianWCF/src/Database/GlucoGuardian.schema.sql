-- Gluco Guardian database: one table per GG_* entity, as the service's readers and the programs' SQL name the columns.
CREATE TABLE GG_users (
    USE_id_user INT IDENTITY(1,1) PRIMARY KEY,
    USE_name NVARCHAR(100),
    USE_login NVARCHAR(50),
    USE_password NVARCHAR(50),
    USE_type NVARCHAR(20),
    USE_active INT,
    USE_logo IMAGE
);
CREATE TABLE GG_configuration (
    CFG_id_configuration INT IDENTITY(1,1) PRIMARY KEY,
    USE_id_user INT,
    CFG_section NVARCHAR(50),
    CFG_variable NVARCHAR(50),
    CFG_value NVARCHAR(1000)
);
CREATE TABLE GG_units (
    UNI_id_units INT PRIMARY KEY,
    UNI_description NVARCHAR(50)
);
CREATE TABLE GG_tests (
    TES_id_test INT PRIMARY KEY,
    TES_name NVARCHAR(50),
    UNI_id_units INT
);
CREATE TABLE GG_sections (
    SEC_id_section INT PRIMARY KEY,
    SEC_description NVARCHAR(100)
);
CREATE TABLE GG_services (
    SER_id_service INT PRIMARY KEY,
    SER_description NVARCHAR(100)
);
CREATE TABLE GG_analyzers (
    ANA_id_analyzer INT PRIMARY KEY,
    ANA_factory_number NVARCHAR(50)
);
CREATE TABLE GG_patients (
    PAT_id_patient INT PRIMARY KEY,
    PAT_history_number NVARCHAR(50),
    PAT_name NVARCHAR(100),
    PAT_surname NVARCHAR(100)
);
CREATE TABLE GG_results (
    RES_id_result INT IDENTITY(1,1) PRIMARY KEY,
    RES_barcode NVARCHAR(50),
    PAT_id_patient INT,
    RES_date DATETIME,
    RES_incidence NVARCHAR(250),
    SEC_id_section INT,
    SER_id_service INT,
    ANA_id_analyzer INT,
    RES_result INT,
    TES_id_test INT,
    RES_high INT,
    RES_low INT,
    RES_type NVARCHAR(10),
    RES_operator NVARCHAR(50),
    RES_reactive NVARCHAR(50),
    RES_control NVARCHAR(50),
    RES_level NVARCHAR(50)
);
CREATE TABLE GG_messages (
    MSG_id_message INT IDENTITY(1,1) PRIMARY KEY,
    USE_id_user INT,
    MSG_subject NVARCHAR(100),
    MSG_message NVARCHAR(250),
    MSG_date DATETIME
);
CREATE TABLE GG_destinations (
    MSG_id_message INT NOT NULL,
    USE_id_user_dest INT NOT NULL,
    MSD_status NVARCHAR(20),
    PRIMARY KEY (MSG_id_message, USE_id_user_dest)
);
CREATE TABLE GG_logs (
    LOG_id_log INT IDENTITY(1,1) PRIMARY KEY,
    USE_id_user INT,
    LOG_type NVARCHAR(50),
    LOG_method NVARCHAR(100),
    LOG_computer NVARCHAR(100),
    LOG_description NVARCHAR(4000),
    LOG_date DATETIME
);
