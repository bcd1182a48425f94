-- The tables of the blood bank parameter settings screen and the master rows it lists.
SET client_min_messages = warning;
CREATE TABLE IF NOT EXISTS hospital (mh_code varchar(20) PRIMARY KEY, mhc_desc varchar(200));
-- Outlets (blood bank bill counters) and OP counters belong to a hospital.
CREATE TABLE IF NOT EXISTS outlet (ou_code varchar(20) PRIMARY KEY, ouc_desc varchar(200), mh_code varchar(20));
CREATE TABLE IF NOT EXISTS op_counter (cn_code varchar(20) PRIMARY KEY, cnc_desc varchar(200), mh_code varchar(20));
CREATE TABLE IF NOT EXISTS patient_type (pt_code varchar(20) PRIMARY KEY, ptc_desc varchar(200));
CREATE TABLE IF NOT EXISTS bleeding_type (type_code varchar(20) PRIMARY KEY, type_name varchar(200));
-- The installation's settings row.
CREATE TABLE IF NOT EXISTS hospital_settings (id integer PRIMARY KEY, central_hospital boolean);
-- The blood bank parameters of each hospital.
CREATE TABLE IF NOT EXISTS bb_parameter (
    ho_code varchar(20) PRIMARY KEY,
    sbplowerlimit numeric, sbpupperlimit numeric, dbplowerlimit numeric, dbpupperlimit numeric,
    positveexpirydays numeric, negativeexpirydays numeric, temprature numeric,
    haemolower numeric, haemoupper numeric, maleweigthabove55 numeric,
    maleweigthbetwee45and55 numeric, femaleweigthabove45 numeric,
    minage numeric, maxage numeric, minweight numeric,
    defaultbledtype varchar(20), componentissueasservice varchar(1), detailedtranfuseenable varchar(1),
    showonlumarkedtechi varchar(1), multitransenable varchar(1), infectionstypes varchar(1),
    baggenerationtype varchar(10), opcncode varchar(20), ptcode varchar(20), otpindonorreg varchar(1));
-- The blood bank outlet that bills each hospital's blood bank requests.
CREATE TABLE IF NOT EXISTS bb_hospital_outlet (mh_code varchar(20) PRIMARY KEY, ou_code varchar(20));
