-- Sample master data for the stand-ins and the page (stand-in for the larger application's masters):
-- hospital settings, two stores with their parameters and purchase parameters, suppliers, items,
-- received batches (the same item and batch from different suppliers), and the users the sign-in
-- stand-in offers. Loaded after src/Schema.sql; re-runnable (deletes, then inserts).

SET client_min_messages = warning;
-- user master of the sign-in stand-in (the page itself reads no user table)
CREATE TABLE IF NOT EXISTS appuser (
    us_code varchar(20) PRIMARY KEY,
    usc_name varchar(100) NOT NULL
);

DELETE FROM appuser;
DELETE FROM grndetail;
DELETE FROM item;
DELETE FROM supplier;
DELETE FROM purchaseparam;
DELETE FROM storeparam;
DELETE FROM hospitalsettings;

INSERT INTO appuser VALUES ('U001', 'Store Admin'), ('U002', 'Pharmacist');

INSERT INTO hospitalsettings VALUES (2, 2);

-- claim numbers: PCM000001, ... in PH01; PCO000001, ... in PH02
INSERT INTO storeparam VALUES ('PH01', 0, 'PCM', 1), ('PH02', 2, 'PCO', 1);

-- Y/S: the item-wise search lists only the claim's supplier's batches; N: every supplier's
INSERT INTO purchaseparam VALUES ('PH01', 'HO1', 'Y'), ('PH01', 'HO2', 'N'), ('PH02', 'HO1', 'N'), ('PH02', 'HO2', 'S');

INSERT INTO supplier VALUES
    ('S001', 'Apex Pharma Distributors'),
    ('S002', 'Bharat Medical Agencies'),
    ('S003', 'Care Surgicals'),
    ('S004', 'Delta Drug House');

INSERT INTO item VALUES
    ('I0001', 'Paracetamol 500mg Tablet', 'Y', 'Y'),
    ('I0002', 'Amoxicillin 250mg Capsule', 'Y', 'Y'),
    ('I0003', 'Cough Syrup 100ml', 'Y', 'Y'),
    ('I0004', 'Surgical Gloves 7.5', 'N', 'Y'),
    ('I0005', 'Ceftriaxone 1g Injection', 'Y', 'Y');

-- columns: itc_doctype, itc_docno, itc_slno, itd_docdate, st_code, su_code, it_code, itc_batchno, itd_expdate,
-- itc_purtype, itn_prate, itn_rate, itn_pcnstval, itn_mrptype, itn_mrprate, itn_originalmrp, itn_strip, itn_pack,
-- tx_code, itn_taxper, txn_salper, pdn_barcode, itnbatch_qty, itn_qoh
INSERT INTO grndetail VALUES
    ('GRN', 'GR0000001', '1', current_date - 90, 'PH01', 'S001', 'I0001', 'PCM2401', current_date + 300, 'P', 12.00, 1.20, 0.06, 'I', 2.00, 2.00, 10, 100, 'GST5', 5, 5, '8901000000011', 500, 420),
    ('GRN', 'GR0000001', '2', current_date - 90, 'PH01', 'S001', 'I0002', 'AMX118', current_date - 10, 'P', 45.00, 4.50, 0.54, 'I', 6.50, 6.50, 10, 50, 'GST12', 12, 12, '8901000000028', 200, 60),
    ('GRN', 'GR0000002', '1', current_date - 60, 'PH01', 'S002', 'I0001', 'PCM2401', current_date + 300, 'P', 11.50, 1.15, 0.06, 'I', 2.00, 2.00, 10, 100, 'GST5', 5, 5, '8901000000011', 300, 300),
    ('GRN', 'GR0000002', '2', current_date - 60, 'PH01', 'S002', 'I0001', 'PCM2407', current_date + 480, 'B', 1150.00, 1.15, 0.06, 'I', 2.10, 2.10, 10, 100, 'GST5', 5, 5, '8901000000035', 1000, 950),
    ('GRN', 'GR0000003', '1', current_date - 45, 'PH01', 'S003', 'I0004', 'GL75A', current_date + 700, 'N', 8.00, 8.00, 0.96, 'I', 12.00, 12.00, 1, 1, 'GST12', 12, 12, '8901000000042', 150, 140),
    ('GRN', 'GR0000003', '2', current_date - 45, 'PH01', 'S003', 'I0003', 'CS0923', current_date + 20, 'N', 55.00, 55.00, 6.60, 'I', 85.00, 85.00, 1, 1, 'GST12', 12, 12, '8901000000059', 48, 30),
    ('GRN', 'GR0000004', '1', current_date - 30, 'PH01', 'S004', 'I0005', 'CFX551', current_date + 400, 'N', 38.00, 38.00, 1.90, 'I', 60.00, 60.00, 1, 1, 'GST5', 5, 5, '8901000000066', 100, 100),
    ('GRN', 'GR0000005', '1', current_date - 20, 'PH01', 'S004', 'I0001', 'PCM2401', current_date + 300, 'P', 11.80, 1.18, 0.06, 'I', 2.00, 2.00, 10, 100, 'GST5', 5, 5, '8901000000011', 200, 200),
    ('GRN', 'GR0000006', '1', current_date - 50, 'PH02', 'S001', 'I0001', 'PCM2407', current_date + 480, 'P', 12.00, 1.20, 0.06, 'I', 2.10, 2.10, 10, 100, 'GST5', 5, 5, '8901000000035', 250, 250),
    ('GRN', 'GR0000006', '2', current_date - 50, 'PH02', 'S001', 'I0003', 'CS0923', current_date + 20, 'N', 55.00, 55.00, 6.60, 'I', 85.00, 85.00, 1, 1, 'GST12', 12, 12, '8901000000059', 24, 24),
    ('GRN', 'GR0000007', '1', current_date - 15, 'PH02', 'S002', 'I0002', 'AMX120', current_date + 200, 'P', 44.00, 4.40, 0.53, 'I', 6.50, 6.50, 10, 50, 'GST12', 12, 12, '8901000000073', 100, 100);
