-- The tables that the Purchase Return page's data layer reads and writes (PostgreSQL).

-- Head office settings: one row.
CREATE TABLE ho_settings (
    hon_inventorydecimal integer NOT NULL,
    hon_decimal integer NOT NULL,
    hoc_stockadjval char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE hospital (
    ho_code varchar(10) PRIMARY KEY,
    hoc_name varchar(100) NOT NULL,
    mhc_gst char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE store (
    st_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    stc_name varchar(100) NOT NULL,
    psn_grnqtydecimal integer NOT NULL,
    psc_supp_item char(1) NOT NULL DEFAULT 'N'
);

-- A closed month of a store's module ('S': stores); mcd_month is the month's first day.
CREATE TABLE store_monthclose (
    st_code varchar(10) NOT NULL REFERENCES store,
    mcc_module char(1) NOT NULL,
    mcd_month date NOT NULL,
    PRIMARY KEY (st_code, mcc_module, mcd_month)
);

CREATE TABLE user_menu_rights (
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    uc_code varchar(20) NOT NULL,
    mcc_module varchar(5) NOT NULL,
    cmenu_uniqueid varchar(60) NOT NULL,
    PRIMARY KEY (ho_code, uc_code, mcc_module, cmenu_uniqueid)
);

CREATE TABLE supplier (
    su_code varchar(10) PRIMARY KEY,
    suc_name varchar(100) NOT NULL,
    suc_gsttin varchar(20)
);

CREATE TABLE tax (
    tx_code varchar(10) PRIMARY KEY,
    txc_desc varchar(50) NOT NULL,
    txn_per numeric(6,2) NOT NULL,
    txn_cgstratio numeric(6,2) NOT NULL DEFAULT 0,
    txn_sgstratio numeric(6,2) NOT NULL DEFAULT 0,
    txc_freeqtytax char(1) NOT NULL DEFAULT 'N',
    txn_salper numeric(6,2) NOT NULL DEFAULT 0
);

CREATE TABLE item (
    it_code varchar(10) PRIMARY KEY,
    itc_desc varchar(100) NOT NULL,
    mcc_batchrqd char(1) NOT NULL DEFAULT 'Y',
    mcc_stockable char(1) NOT NULL DEFAULT 'Y',
    itc_purtype char(1) NOT NULL DEFAULT 'N',
    itc_mrptype char(1) NOT NULL DEFAULT 'M',
    itn_strip numeric(10,2) NOT NULL DEFAULT 1,
    itn_pack numeric(10,2) NOT NULL DEFAULT 1,
    tx_code varchar(10) NOT NULL REFERENCES tax
);

-- Purchase bills (GRN) and their lines.
CREATE TABLE purmast (
    puc_slno varchar(10) PRIMARY KEY,
    st_code varchar(10) NOT NULL REFERENCES store,
    su_code varchar(10) NOT NULL REFERENCES supplier,
    puc_finyear varchar(9) NOT NULL,
    puc_billno varchar(30) NOT NULL,
    pud_billdate date NOT NULL,
    pu_no varchar(10) NOT NULL,
    puc_type char(1) NOT NULL,
    amount numeric(14,2) NOT NULL
);

CREATE TABLE purdetl (
    puc_slno varchar(10) NOT NULL REFERENCES purmast,
    itc_slno varchar(10) NOT NULL,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_batchno varchar(30) NOT NULL,
    itn_qty numeric(14,3) NOT NULL,
    itn_free numeric(14,3) NOT NULL DEFAULT 0,
    PRIMARY KEY (puc_slno, itc_slno)
);

-- A store's stock of one batch of an item, with the purchase line it came from.
CREATE TABLE itembatch (
    st_code varchar(10) NOT NULL REFERENCES store,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_batchno varchar(30) NOT NULL,
    su_code varchar(10) NOT NULL REFERENCES supplier,
    itd_expdate date,
    itn_prate numeric(14,4) NOT NULL,
    itn_mrprate numeric(14,4) NOT NULL DEFAULT 0,
    itn_originalmrp numeric(14,4) NOT NULL DEFAULT 0,
    pdn_barcode varchar(30),
    itn_qoh numeric(14,3) NOT NULL,
    itc_doctype char(1),
    itc_docno varchar(10),
    itd_docdate date,
    itc_slno varchar(10),
    PRIMARY KEY (st_code, it_code, itc_batchno)
);

-- Purchase returns and their lines.
CREATE SEQUENCE prmast_slno;

CREATE TABLE prmast (
    prc_slno char(10) PRIMARY KEY,
    st_code varchar(10) NOT NULL REFERENCES store,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    pr_no char(6) NOT NULL,
    prd_date date NOT NULL,
    su_code varchar(10) NOT NULL REFERENCES supplier,
    prc_billno varchar(30),
    pud_billdate date,
    puc_slno varchar(10),
    prc_narr varchar(200),
    prc_type char(1) NOT NULL,
    prn_amount numeric(14,2) NOT NULL,
    prn_tax numeric(14,2) NOT NULL,
    prn_cgstamt numeric(14,2) NOT NULL DEFAULT 0,
    prn_sgstamt numeric(14,2) NOT NULL DEFAULT 0,
    prn_igstamt numeric(14,2) NOT NULL DEFAULT 0,
    prc_igstbill char(1) NOT NULL DEFAULT 'N',
    prc_regsupplier varchar(1),
    prc_cancel char(1) NOT NULL DEFAULT 'N',
    prc_cancelreason varchar(200),
    prd_canceldate timestamp,
    uc_code varchar(20),
    prd_createdon timestamp NOT NULL DEFAULT now(),
    UNIQUE (st_code, pr_no)
);

CREATE TABLE prdetl (
    prc_slno char(10) NOT NULL REFERENCES prmast,
    prn_lineno integer NOT NULL,
    it_code varchar(10) NOT NULL REFERENCES item,
    itc_batchno varchar(30) NOT NULL,
    itd_expdate date,
    prc_rettype char(1),
    prn_qty numeric(14,3) NOT NULL,
    prn_free numeric(14,3) NOT NULL,
    itc_purtype char(1),
    itn_prate numeric(14,4) NOT NULL,
    prn_prnstval numeric(14,4),
    prn_taxper numeric(6,2) NOT NULL,
    prn_taxamt numeric(14,2) NOT NULL,
    prn_amount numeric(14,2) NOT NULL,
    prn_cgstper numeric(6,2) NOT NULL DEFAULT 0,
    prn_sgstper numeric(6,2) NOT NULL DEFAULT 0,
    prn_igstper numeric(6,2) NOT NULL DEFAULT 0,
    prn_cgstamt numeric(14,2) NOT NULL DEFAULT 0,
    prn_sgstamt numeric(14,2) NOT NULL DEFAULT 0,
    prn_igstamt numeric(14,2) NOT NULL DEFAULT 0,
    itc_doctype char(1),
    itc_docno varchar(10),
    itd_docdate date,
    itc_slno varchar(10),
    tx_code varchar(10),
    PRIMARY KEY (prc_slno, prn_lineno)
);
