-- Schema of the purchase claim page (PostgreSQL). Re-runnable: drops and creates.
DROP TABLE IF EXISTS purclaimdet, purclaimast, grndetail, item, supplier, purchaseparam, storeparam, hospitalsettings;
DROP SEQUENCE IF EXISTS purclaim_slno;

CREATE TABLE hospitalsettings (
    hon_inventorydecimal int NOT NULL,  -- rate decimals
    hon_decimal int NOT NULL            -- amount / quantity decimals
);

-- psc_claimprefix || psn_claimno (6 digits) is the store's next claim number
CREATE TABLE storeparam (
    st_code varchar(10) PRIMARY KEY,
    psn_grnqtydecimal int NOT NULL,
    psc_claimprefix varchar(10) NOT NULL,
    psn_claimno int NOT NULL DEFAULT 1
);

CREATE TABLE purchaseparam (
    st_code varchar(10),
    ho_code varchar(10),
    psc_supp_item char(1) NOT NULL,     -- Y, S or N
    PRIMARY KEY (st_code, ho_code)
);

CREATE TABLE supplier (
    su_code varchar(10) PRIMARY KEY,
    suc_name varchar(100) NOT NULL
);

CREATE TABLE item (
    it_code varchar(20) PRIMARY KEY,
    itc_desc varchar(200) NOT NULL,
    mcc_batchrqd char(1),
    mcc_stockable char(1)
);

-- goods received lines: the batches a claim line is taken from
CREATE TABLE grndetail (
    itc_doctype varchar(10),
    itc_docno varchar(20),
    itc_slno varchar(10),
    itd_docdate date,
    st_code varchar(10),
    su_code varchar(10),
    it_code varchar(20),
    itc_batchno varchar(30),
    itd_expdate date,
    itc_purtype char(1),                -- N, P or B
    itn_prate numeric,
    itn_rate numeric,
    itn_pcnstval numeric,
    itn_mrptype varchar(10),
    itn_mrprate numeric,
    itn_originalmrp numeric,
    itn_strip numeric,
    itn_pack numeric,
    tx_code varchar(10),
    itn_taxper numeric,
    txn_salper numeric,
    pdn_barcode varchar(30),
    itnbatch_qty numeric,
    itn_qoh numeric,
    PRIMARY KEY (itc_doctype, itc_docno, itc_slno)
);

CREATE SEQUENCE purclaim_slno;

CREATE TABLE purclaimast (
    pcc_slno varchar(10) PRIMARY KEY DEFAULT lpad(nextval('purclaim_slno')::text, 10, '0'),
    pc_no varchar(20) NOT NULL,
    pcd_date date NOT NULL DEFAULT current_date,
    st_code varchar(10) NOT NULL,
    su_code varchar(10) NOT NULL,
    pcc_cacr char(1),                   -- C cash, R credit
    pcc_desc varchar(200),
    pcn_amount numeric,
    pcc_user varchar(20),
    ho_code varchar(10),
    pcc_cancel char(1) NOT NULL DEFAULT 'N',
    pcc_cancelreason varchar(200)
);

CREATE TABLE purclaimdet (
    pcc_slno varchar(10),
    pdn_lineno int,
    it_code varchar(20),
    itc_batchno varchar(30),
    itd_expdate date,
    pdn_qty numeric,
    prc_rettype char(1),                -- E, D, R or O
    pdn_rate numeric,
    pdn_pcnstval numeric,
    pdn_taxper numeric,
    pdn_taxamt numeric,
    pdn_amount numeric,
    su_code varchar(10),
    itc_doctype varchar(10),
    itc_docno varchar(20),
    itd_docdate date,
    itc_slno varchar(10),
    itc_purtype char(1),
    pdc_mrptype varchar(10),
    pdn_mrp numeric,
    pdn_prate numeric,
    pdn_strip numeric,
    pdn_pack numeric,
    tx_code varchar(10),
    pdn_originalmrp numeric,
    pdn_barcode varchar(30),
    pdn_qoh numeric,
    PRIMARY KEY (pcc_slno, pdn_lineno)
);
