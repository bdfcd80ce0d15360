-- Test data for the receivables jobs: owner IC 12345678, payer Novak Jan (id 1), receivables 10
-- (current year, VS 1100000123, 500 Kc of which 100 paid) and 11 (VS 1100000045), a charge of 10, a payer group with VS
-- 777, accounting template 1 and Geovap charge 7 of owner IC 87654321 (VS 2200000456, 300 Kc).
SET search_path = fenix, public;
TRUNCATE c_ban_vazba_geo_platba, c_ban_vazba_poh, c_ban_vazba_sloz_geo, c_ban_vazba_sloz_poh, c_pok_vazba_geo_platba,
  geo_platba, geo_platba_archiv, geo_predpis_archiv, geo_ucetni_predpis, kdf_adresa, poh_adr_dluznik, poh_dluznik,
  poh_ocplat, poh_pohl, poh_sablona, poh_splat, poh_spoplat, poh_typpoh, poh_as_splat_ocplat, poh_as_pohl_pohl,
  poh_as_pohl_podrozvaha, poh_as_ocplat_podrozvaha, poh_as_ocplat_ocplat_uhrady, poh_ocplat_symboly, poh_ocplat_heg,
  poh_ocplat_puvodni;
INSERT INTO poh_sablona VALUES (1, 1, 'Predpis poplatku ze psa', 1);
INSERT INTO poh_typpoh (typ_pohl, ico, txt_typpoh, zkr_pohl, sabl_pre, sabl_spl, stav) VALUES (5, 12345678, 'Poplatek ze psa', 11, 1, 1, 0),
  (6, 87654321, 'Odpady', 5, 1, 1, 0);
INSERT INTO kdf_adresa (adresa, psc, obec, ulice, cisdom, znakdc) VALUES (1, 11000, 'Praha', 'Dlouha', 12, 'P');
INSERT INTO poh_dluznik (dluznik, ico, cis_dluz, jm_dluz, typ_dluz, adresa, akt_dluznik, narozeni, prijmeni, jmeno, spojcislo)
  VALUES (1, 12345678, '7005010001', 'Novak Jan', 1, 1, 1, '1970-05-01', 'Novak', 'Jan', '7005010001');
INSERT INTO poh_adr_dluznik VALUES (1, 1, 1, 1, 'T', 1);
INSERT INTO poh_pohl (pohl, rok, ico, var_sym, puv_vs, cis_pohl, typ_pohl, doba, zp_platby, dluznik, dat_pohl, penal, poznamka, celkem_pohl, stav_pohl, spec_sym)
  VALUES (10, 0, 12345678, 1100000123, 0, '123', 5, 1, 1, 1, '2024-01-15', 0, 'pes Alik', 500, 400, 0),
  (11, 0, 12345678, 1100000045, 0, '45', 5, 1, 1, 1, '2024-01-15', 0, 'pes Rex', 200, 200, 0);
INSERT INTO poh_ocplat (ocplat, pohl, dat_spl, platba_oc, penale, rok_uc, obd_uc, typ_ocplat, text, stav, je_blokace_uhrad)
  VALUES (100, 10, '2024-03-31', 500, 0, 2024, 1, 'P', 'poplatek 2024', 0, 0);
INSERT INTO poh_splat (splatka, rok, ico, var_sym, dat_spl, zapl_cast, rok_uc, obd_uc, cid, uct_zkr, pohl, dluznik, zp_platby, id_obrat, spec_sym)
  VALUES (50, 0, 12345678, 1100000123, '2024-02-01', 100, 2024, 2, 1, 110, 10, 1, 'P', 0, 0);
INSERT INTO poh_spoplat (spoplat, ico, var_sym, vs_rp, zadost, pozn, rok) VALUES (1, 12345678, 777, 1100000123, '', '', 0);
INSERT INTO geo_ucetni_predpis (predpis_id, ico_majitele, prijemce, kod_poplatku, rok, ico_rc, vs, dopln_vs, kc, vystaveno, splatno,
  penale, ucetmesic, ucetrok, cislo_dokladu, popis, zpracovano, lastupdate, ss, stav_pohledavky, typ_ocplat, typ_dluz)
  VALUES (7, 87654321, 'Svoboda Petr', 5, 2024, '6001010002', 2200000456, 0, 300, '2024-01-10', '2024-04-30',
  'N', 1, 2024, 9, 'Svoboda Petr', 'N', '2024-01-10', 0, 300, 'P', 0);
