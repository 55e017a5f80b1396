SET client_min_messages = warning;
-- Kit Production data, PostgreSQL. Applied by the README's commands to a database without it.
-- The page's search criteria truncate the production date.
CREATE OR REPLACE FUNCTION trunc(timestamp) RETURNS date AS 'SELECT $1::date' LANGUAGE sql IMMUTABLE;

CREATE TABLE hospital (mh_code varchar(10) PRIMARY KEY, mhn_decimal integer NOT NULL);
INSERT INTO hospital VALUES ('H1', 2);

CREATE TABLE outlet (ou_code varchar(10) PRIMARY KEY, ouc_desc varchar(100) NOT NULL, ouc_type char(1) NOT NULL);

CREATE TABLE med_category (mc_code varchar(10) PRIMARY KEY, mcc_desc varchar(100) NOT NULL);

CREATE TABLE item (
    it_code varchar(20) PRIMARY KEY, itc_desc varchar(200) NOT NULL, itc_alias varchar(100),
    mc_code varchar(10) REFERENCES med_category, itc_consumable char(1) NOT NULL DEFAULT 'N',
    itn_originalmrp numeric(12,2) NOT NULL DEFAULT 0, itn_mrp numeric(12,2) NOT NULL DEFAULT 0, itc_mrptype char(1));

-- What one kit takes of each ingredient.
CREATE TABLE kit_ingredient (
    kit_code varchar(20) REFERENCES item, it_code varchar(20) REFERENCES item, kin_qty numeric(12,2) NOT NULL,
    PRIMARY KEY (kit_code, it_code));

-- An outlet's stock, one row a batch.
CREATE TABLE item_stock (
    ou_code varchar(10) REFERENCES outlet, it_code varchar(20) REFERENCES item, itc_batch varchar(30),
    itd_expdate date NOT NULL, itn_qty numeric(12,2) NOT NULL, itn_prate numeric(12,2) NOT NULL DEFAULT 0,
    itn_mrp numeric(12,2) NOT NULL DEFAULT 0, itc_mrptype char(1), itn_strip numeric(12,2) DEFAULT 1,
    itn_pack numeric(12,2) DEFAULT 1, tx_code varchar(10), txn_salper numeric(6,2) DEFAULT 0, itc_purtype varchar(10),
    itc_doctype varchar(10), itc_docno varchar(20), itd_docdt date, itc_slno integer, su_code varchar(10),
    PRIMARY KEY (ou_code, it_code, itc_batch));

CREATE TABLE sterilization_type (st_code varchar(10) PRIMARY KEY, stc_desc varchar(100) NOT NULL);

CREATE TABLE production (
    pm_no varchar(20) PRIMARY KEY, pmd_date timestamp NOT NULL, ou_code varchar(10) REFERENCES outlet,
    it_code varchar(20) REFERENCES item, pmn_qty numeric(12,2) NOT NULL, pmc_batchno varchar(30) NOT NULL,
    pmd_expdate date NOT NULL, pmn_mrp numeric(12,2), pmc_mrptype char(1), pmn_rate numeric(12,4),
    prc_stcode_cssd varchar(10), pmc_cssdstatus char(1), us_code varchar(20), mh_code varchar(10));

CREATE TABLE production_ingredient (
    pm_no varchar(20) REFERENCES production, it_code varchar(20) REFERENCES item, itc_batch varchar(30),
    itd_expdate date, itn_qty numeric(12,2) NOT NULL, itn_rate numeric(12,2), itn_mrp numeric(12,2),
    itc_mrptype char(1), itc_doctype varchar(10), itc_docno varchar(20), itd_docdt date, itc_slno varchar(10),
    su_code varchar(10), tx_code varchar(10), itc_purtype varchar(10), itn_strip varchar(10), itn_pack varchar(10),
    mh_code varchar(10));

CREATE TABLE mandatory_field (mdc_module varchar(10), mdc_screen varchar(100), mdc_field varchar(50));

CREATE TABLE user_menu (mh_code varchar(10), us_code varchar(20), cmenu_module varchar(10), cmenu_type char(1),
    cmenu_uniqueid varchar(50));
