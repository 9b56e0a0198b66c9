-- Test data: suppliers, items, stock, purchase bills, a closed month and a user's right.
INSERT INTO supplier (su_code, suc_name, suc_gsttin) VALUES
    ('SUP1', 'Alpha Pharma', '29ABCDE1234F1Z5'), ('SUP2', 'Beta Meds', ''), ('SUP3', 'Gamma <&> Labs', '');
INSERT INTO tax (tx_code, txc_desc, txn_per, txn_cgstratio, txn_sgstratio) VALUES ('T5', 'GST 5%', 5, 50, 50), ('T12', 'GST 12%', 12, 50, 50);
INSERT INTO item (it_code, itc_desc, tx_code) VALUES ('IT1', 'Paracetamol 500', 'T5'), ('IT2', 'Amoxicillin 250', 'T12'), ('IT3', 'Cough Syrup', 'T5');
INSERT INTO purmast (puc_slno, st_code, su_code, puc_finyear, puc_billno, pud_billdate, pu_no, puc_type, amount) VALUES
    ('0000000001', 'S01', 'SUP1', '2026-2027', 'INV-100', current_date - 10, 'PU0001', 'P', 1050),
    ('0000000002', 'S01', 'SUP1', '2026-2027', 'INV-200', current_date - 100, 'PU0002', 'P', 2240);
INSERT INTO purdetl (puc_slno, itc_slno, it_code, itc_batchno, itn_qty, itn_free) VALUES
    ('0000000001', '1', 'IT1', 'B1', 100, 10), ('0000000001', '2', 'IT3', 'B3', 50, 0);
INSERT INTO itembatch (st_code, it_code, itc_batchno, su_code, itd_expdate, itn_prate, itn_mrprate, itn_qoh, itc_doctype, itc_docno, itd_docdate, itc_slno) VALUES
    ('S01', 'IT1', 'B1', 'SUP1', current_date + 365, 10, 15, 200, 'P', 'PU0001', current_date - 10, '1'),
    ('S01', 'IT3', 'B3', 'SUP1', current_date + 365, 40, 60, 50, 'P', 'PU0001', current_date - 10, '2'),
    ('S01', 'IT2', 'B2', 'SUP2', current_date - 5, 20, 30, 15, 'P', 'PU0009', current_date - 300, '1'),
    ('S01', 'IT1', 'B9', 'SUP3', current_date + 30, 11, 15, 5, 'P', 'PU0010', current_date - 30, '1');
INSERT INTO store_monthclose (st_code, mcc_module, mcd_month) VALUES ('S01', 'S', date_trunc('month', current_date - interval '2 months'));
INSERT INTO user_menu_rights (ho_code, uc_code, mcc_module, cmenu_uniqueid) VALUES ('H01', 'admin', 'PS', 'ALLOW_CANCEL_PURCHASERETURN');
INSERT INTO supplier (su_code, suc_name, suc_gsttin) VALUES ('SUP4', 'Delta Drugs', '27PQRSX5678K1Z2');
INSERT INTO itembatch (st_code, it_code, itc_batchno, su_code, itd_expdate, itn_prate, itn_mrprate, itn_qoh, itc_doctype, itc_docno, itd_docdate, itc_slno) VALUES
    ('S01', 'IT3', 'B4', 'SUP4', current_date - 1, 40, 60, 8, 'P', 'PU0011', current_date - 400, '1');
-- A second hospital without GST, with its own store and an expired batch.
INSERT INTO hospital (ho_code, hoc_name, mhc_gst) VALUES ('H02', 'Second Hospital', 'N');
INSERT INTO store (st_code, ho_code, stc_name, psn_grnqtydecimal, psc_supp_item) VALUES ('S02', 'H02', 'Second Store', 0, 'N');
INSERT INTO itembatch (st_code, it_code, itc_batchno, su_code, itd_expdate, itn_prate, itn_mrprate, itn_qoh, itc_doctype, itc_docno, itd_docdate, itc_slno) VALUES
    ('S02', 'IT2', 'B5', 'SUP2', current_date - 3, 20, 30, 10, 'P', 'PU0012', current_date - 200, '1');
-- A store of H01 whose current month is closed.
INSERT INTO store (st_code, ho_code, stc_name, psn_grnqtydecimal, psc_supp_item) VALUES ('S03', 'H01', 'Closed Store', 0, 'N');
INSERT INTO store_monthclose (st_code, mcc_module, mcd_month) VALUES ('S03', 'S', date_trunc('month', current_date));
