-- Test data of the module beyond 003's zkusebni_data.sql (receivable 10: 500 Kc due 2024-03-31, 100 paid 2024-02-01):
-- a second charge of 10 (200 Kc due 2024-09-30) paid late by instalment 51 (200 Kc on 2024-11-15), and the module's own tables emptied.
TRUNCATE poh_as_pohl_kalend, poh_kalend, poh_datkal, poh_popl, poh_as_pohl_popl, poh_as_pohl_adresa, poh_platba_pok,
  uc_param_ico, poh_evid, poh_komodp, poh_dluznik_ire, poh_rezervace_dokum, poh_adr_pro_spisovku, sau_uziv_nast, aplikace;
INSERT INTO poh_ocplat (ocplat, pohl, dat_spl, platba_oc, penale, rok_uc, obd_uc, typ_ocplat, text, stav, je_blokace_uhrad)
  VALUES (101, 10, '2024-09-30', 200, 0, 2024, 9, 'P', 'doplatek 2024', 0, 0);
INSERT INTO poh_splat (splatka, rok, ico, var_sym, dat_spl, zapl_cast, rok_uc, obd_uc, cid, uct_zkr, pohl, dluznik, zp_platby, id_obrat, spec_sym)
  VALUES (51, 0, 12345678, 1100000123, '2024-11-15', 200, 2024, 11, 2, 110, 10, 1, 'P', 0, 0);
INSERT INTO poh_as_splat_ocplat (id_as_splat_ocplat, splatka_id, ocplat_id, castka, flagy) VALUES (1, 51, 101, 200, 0);
