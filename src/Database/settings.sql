-- The settings rows the page needs: one hospital and one store.
INSERT INTO ho_settings (hon_inventorydecimal, hon_decimal, hoc_stockadjval) VALUES (2, 2, 'Y');
INSERT INTO hospital (ho_code, hoc_name, mhc_gst) VALUES ('H01', 'Main Hospital', 'Y');
INSERT INTO store (st_code, ho_code, stc_name, psn_grnqtydecimal, psc_supp_item) VALUES ('S01', 'H01', 'Pharmacy Store', 0, 'N');
