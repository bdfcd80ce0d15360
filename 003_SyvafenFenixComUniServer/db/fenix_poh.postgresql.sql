-- Tables of the receivables (poh_*), Geovap (geo_*), address (kdf_*) and bank/cash link (c_*)
-- data that CUniServer and the libraries behind it (004, 044) read and write, in their plainest
-- form: columns as the FenDataAtr_* descriptions of the data classes name them, the unique key as
-- primary key. PostgreSQL. Geovap's view fenix.geo_ucetni_predpis is a table here.
CREATE SCHEMA IF NOT EXISTS fenix;
SET search_path = fenix, public;
CREATE TABLE IF NOT EXISTS c_ban_vazba_geo_platba (
    id integer,
    id_obrat integer,
    platba_id integer,
    predpis_id integer,
    PRIMARY KEY (id)
);
CREATE TABLE IF NOT EXISTS c_ban_vazba_poh (
    id integer,
    id_obrat integer,
    id_splatka integer,
    ocplat integer,
    pohl integer,
    PRIMARY KEY (id)
);
CREATE TABLE IF NOT EXISTS c_ban_vazba_sloz_geo (
    id integer,
    id_platba integer,
    id_geo_platba integer,
    predpis_id integer,
    PRIMARY KEY (id)
);
CREATE TABLE IF NOT EXISTS c_ban_vazba_sloz_poh (
    id integer,
    id_platba integer,
    splatka integer,
    ocplat integer,
    pohl integer,
    PRIMARY KEY (id)
);
CREATE TABLE IF NOT EXISTS c_pok_vazba_geo_platba (
    id integer,
    pohyb integer,
    platba_id integer,
    PRIMARY KEY (id)
);
CREATE TABLE IF NOT EXISTS geo_platba (
    platba_id integer,
    ico_majitele numeric,
    zdroj varchar(10),
    kod_poplatku numeric,
    kod_banky varchar(4),
    cislo_uctu varchar(17),
    vs numeric,
    ss varchar(10),
    dopln_vs numeric,
    datum_platby timestamp,
    kc numeric,
    naucetdne timestamp,
    cislo_dokladu numeric,
    ucetmesic numeric,
    ucetrok numeric,
    davka numeric,
    record varchar(255),
    syntetika_par smallint,
    analytika_par smallint,
    popis varchar(110),
    zpracovano varchar(1),
    user_login varchar(20),
    lastupdate timestamp,
    PRIMARY KEY (platba_id)
);
CREATE TABLE IF NOT EXISTS geo_platba_archiv (
    platba_id integer,
    ico_majitele numeric,
    zdroj varchar(10),
    kod_poplatku numeric,
    kod_banky varchar(4),
    cislo_uctu varchar(17),
    vs numeric,
    ss varchar(10),
    dopln_vs numeric,
    datum_platby timestamp,
    kc numeric,
    naucetdne timestamp,
    cislo_dokladu numeric,
    ucetmesic numeric,
    ucetrok numeric,
    davka numeric,
    record varchar(255),
    syntetika_par smallint,
    analytika_par smallint,
    popis varchar(110),
    zpracovano varchar(1),
    user_login varchar(20),
    lastupdate timestamp,
    PRIMARY KEY (platba_id)
);
CREATE TABLE IF NOT EXISTS geo_predpis_archiv (
    predpis_id integer,
    ico_majitele numeric,
    prijemce varchar(20),
    kod_poplatku numeric,
    rok numeric,
    ico_rc varchar(15),
    vs numeric,
    dopln_vs numeric,
    kc numeric,
    vystaveno timestamp,
    splatno timestamp,
    penale varchar(1),
    ucetmesic numeric,
    ucetrok numeric,
    cislo_dokladu numeric,
    popis varchar(110),
    zpracovano varchar(1),
    lastupdate timestamp,
    platba_id integer,
    ss numeric,
    typ_ocplat varchar(1),
    dat_narozeni timestamp,
    typ_dluz smallint,
    PRIMARY KEY (predpis_id)
);
CREATE TABLE IF NOT EXISTS geo_ucetni_predpis (
    predpis_id integer,
    ico_majitele numeric,
    prijemce varchar(20),
    kod_poplatku numeric,
    rok numeric,
    ico_rc varchar(15),
    vs numeric,
    dopln_vs numeric,
    kc numeric,
    vystaveno timestamp,
    splatno timestamp,
    penale varchar(1),
    ucetmesic numeric,
    ucetrok numeric,
    cislo_dokladu numeric,
    popis varchar(110),
    zpracovano varchar(1),
    lastupdate timestamp,
    ss numeric,
    stav_pohledavky numeric,
    typ_ocplat varchar(1),
    dat_narozeni timestamp,
    typ_dluz smallint,
    PRIMARY KEY (predpis_id)
);
CREATE TABLE IF NOT EXISTS kdf_adresa (
    adresa integer,
    psc integer,
    obec varchar(48),
    nazco varchar(48),
    ulice varchar(48),
    cisdom integer,
    znakdc varchar(1),
    ciso smallint,
    porc varchar(1),
    nazmescast varchar(48),
    dodaci_posta varchar(48),
    po_box varchar(10),
    typ_adresy varchar(1),
    cislo_bytu varchar(10),
    naz_okr varchar(32),
    prostrednik varchar(100),
    platnost_od timestamp,
    id_centralni_reg integer,
    id_lokalni_reg integer,
    PRIMARY KEY (adresa)
);
CREATE TABLE IF NOT EXISTS poh_adr_dluznik (
    id_adr_dluznik integer,
    dluznik integer,
    adresa integer,
    adr_reg integer,
    typ_adr varchar(1),
    adr_master smallint,
    PRIMARY KEY (id_adr_dluznik)
);
CREATE TABLE IF NOT EXISTS poh_as_ocplat_ocplat_uhrady (
    id_as_ocplat_ocplat_uhrady integer,
    predpis_ocplat_id integer,
    uhrada_ocplat_id integer,
    uhrazena_castka numeric,
    flagy integer,
    poznamka varchar(50),
    PRIMARY KEY (id_as_ocplat_ocplat_uhrady)
);
CREATE TABLE IF NOT EXISTS poh_as_ocplat_podrozvaha (
    id_poh_as_ocplat_podrozvaha integer,
    oc_plat_master integer,
    oc_plat_podrozvaha integer,
    PRIMARY KEY (id_poh_as_ocplat_podrozvaha)
);
CREATE TABLE IF NOT EXISTS poh_as_pohl_podrozvaha (
    id_poh_as_pohl_podrozvaha integer,
    pohl_master integer,
    pohl_podrozvaha integer,
    PRIMARY KEY (id_poh_as_pohl_podrozvaha)
);
CREATE TABLE IF NOT EXISTS poh_as_pohl_pohl (
    id_as_pohl_pohl integer,
    stary_rok_pohl_id integer,
    stary_rok smallint,
    novy_rok_pohl_id integer,
    PRIMARY KEY (id_as_pohl_pohl)
);
CREATE TABLE IF NOT EXISTS poh_as_splat_ocplat (
    id_as_splat_ocplat integer,
    splatka_id integer,
    ocplat_id integer,
    castka numeric,
    flagy smallint,
    PRIMARY KEY (id_as_splat_ocplat)
);
CREATE TABLE IF NOT EXISTS poh_as_typpoh_typpoh (
    id_poh_as_typpoh_typpoh integer,
    typ_pohl_master smallint,
    typ_pohl_slave smallint,
    PRIMARY KEY (id_poh_as_typpoh_typpoh)
);
CREATE TABLE IF NOT EXISTS poh_as_ukon_dluznik (
    id_as_ukon_dluznik integer,
    ukon_id integer,
    dluznik_id integer,
    adresa_id integer,
    PRIMARY KEY (id_as_ukon_dluznik)
);
CREATE TABLE IF NOT EXISTS poh_as_ukon_ocplat (
    id_as_ukon_ocplat integer,
    ukon_id integer,
    ocplat_id integer,
    castka numeric,
    PRIMARY KEY (id_as_ukon_ocplat)
);
CREATE TABLE IF NOT EXISTS poh_dluznik (
    dluznik integer,
    ico numeric,
    cis_dluz varchar(10),
    jm_dluz varchar(250),
    typ_dluz smallint,
    ztp smallint,
    duch smallint,
    adresa integer,
    prev_reg integer,
    evidence varchar(1),
    akt_dluznik smallint,
    id_zeme smallint,
    narozeni timestamp,
    prijmeni varchar(36),
    jmeno varchar(24),
    titul_pred varchar(35),
    titul_za varchar(10),
    ukonceni timestamp,
    spojcislo varchar(10),
    cislo_pro_trideni varchar(10),
    aifo varchar(36),
    uloha_aifo varchar(3),
    centralni_reg_aktualizace timestamp,
    centralni_reg_overeni timestamp,
    aifo_overeni timestamp,
    kod_agendy varchar(15),
    active_zr smallint,
    active_zr_nabyti smallint,
    active_zr_hodnoty integer,
    active_zr_notifik smallint,
    PRIMARY KEY (dluznik)
);
CREATE TABLE IF NOT EXISTS poh_ocplat (
    ocplat integer,
    pohl integer,
    dat_spl timestamp,
    platba_oc numeric,
    penale numeric,
    posuv_spl smallint,
    vydano smallint,
    poc_penal smallint,
    rok_uc smallint,
    obd_uc smallint,
    cid integer,
    dat_zauc timestamp,
    jvystup smallint,
    kvystup smallint,
    j_scast smallint,
    k_scast smallint,
    dat_vyd timestamp,
    vymahat varchar(2),
    dat_npm timestamp,
    typ_ocplat varchar(1),
    text varchar(100),
    dat_vytvor timestamp,
    login_uziv varchar(20),
    stav smallint,
    je_blokace_uhrad smallint,
    PRIMARY KEY (ocplat)
);
CREATE TABLE IF NOT EXISTS poh_pohl (
    pohl integer,
    rok smallint,
    ico numeric,
    var_sym numeric,
    puv_vs numeric,
    cis_pohl varchar(7),
    typ_pohl smallint,
    doba smallint,
    zp_platby smallint,
    dluznik integer,
    dat_pohl timestamp,
    penal smallint,
    poznamka varchar(255),
    dat_konspl timestamp,
    celkem_pohl numeric,
    stav_pohl numeric,
    id_popl smallint,
    poplatek numeric,
    plan_cast numeric,
    plan_spl smallint,
    plan_prech smallint,
    spec_sym numeric,
    org_clanek smallint,
    PRIMARY KEY (pohl)
);
CREATE TABLE IF NOT EXISTS poh_predpis (
    ocplat integer,
    ico numeric,
    var_sym numeric,
    typ_pohl smallint,
    penalizace smallint,
    predpis numeric,
    dat_pohl timestamp,
    rok_uc smallint,
    obd_uc smallint,
    cid integer,
    kod_ucto smallint,
    spec_sym numeric,
    dat_ocplat timestamp,
    odl_prac smallint,
    PRIMARY KEY (ocplat)
);
CREATE TABLE IF NOT EXISTS poh_sablona (
    id_sab smallint,
    typ_pred smallint,
    txt_sab varchar(50),
    koef_sab smallint,
    PRIMARY KEY (id_sab)
);
CREATE TABLE IF NOT EXISTS poh_splat (
    splatka integer,
    rok smallint,
    ico numeric,
    var_sym numeric,
    dat_spl timestamp,
    zapl_cast numeric,
    rok_uc smallint,
    obd_uc smallint,
    cid integer,
    dat_zauc timestamp,
    uct_zkr smallint,
    pohl integer,
    dluznik integer,
    zp_platby varchar(1),
    id_obrat integer,
    vs_spoplat numeric,
    spec_sym numeric,
    dat_odepsani timestamp,
    PRIMARY KEY (splatka)
);
CREATE TABLE IF NOT EXISTS poh_spoplat (
    spoplat integer,
    ico numeric,
    var_sym numeric,
    vs_rp numeric,
    zadost varchar(12),
    pozn varchar(50),
    rok smallint,
    plati_od timestamp,
    PRIMARY KEY (spoplat)
);
CREATE TABLE IF NOT EXISTS poh_typ_ocplat (
    typ_ocplat_id integer,
    ico numeric,
    typ_pohl integer,
    typ_ocplat_znak varchar(1),
    typ_ocplat_popis varchar(100),
    prior_parovani_uhrad smallint,
    PRIMARY KEY (typ_ocplat_id)
);
CREATE TABLE IF NOT EXISTS poh_typ_ocplat_ucto (
    typ_ocplat_ucto_id integer,
    typ_ocplat_id integer,
    zpusob_uctovani smallint,
    sablona integer,
    pozn varchar(50),
    PRIMARY KEY (typ_ocplat_ucto_id)
);
CREATE TABLE IF NOT EXISTS poh_typpoh (
    typ_pohl smallint,
    ico numeric,
    txt_typpoh varchar(30),
    zkr_pohl smallint,
    sabl_pre smallint,
    sabl_spl smallint,
    sabl_pokspl smallint,
    sabl_pokvspl smallint,
    sabl_upust smallint,
    sabl_prepl smallint,
    sum_typ smallint,
    rok_bezny smallint,
    uc_maj integer,
    ks_poh smallint,
    is_popl smallint,
    evityp smallint,
    max_genup smallint,
    is_spoplat smallint,
    poriz_zu smallint,
    platba_rc smallint,
    konstr_vs smallint,
    pk_sym smallint,
    tisk_sym smallint,
    txt_pk varchar(10),
    nast_ssymb smallint,
    kodpopl varchar(3),
    ucto_predp smallint,
    ucto_rplat smallint,
    sabl_zvyseni smallint,
    stav smallint
);
CREATE TABLE IF NOT EXISTS poh_ukon (
    id_ukon integer,
    typ_ukonu_kod smallint,
    urednik varchar(20),
    datum_ukonu timestamp,
    poznamka varchar(250),
    zruseni_ukonu_datum timestamp,
    zruseni_ukonu_duvod varchar(250),
    adresa_id integer,
    kontakt_id integer,
    adresa_text varchar(255),
    castka numeric,
    ico numeric,
    pozn_syst varchar(100),
    stav_ukonu_rucne integer,
    PRIMARY KEY (id_ukon)
);
-- tables that CPohledavkaData and CPredpis query in their own SQL
CREATE TABLE IF NOT EXISTS poh_ocplat_symboly (
    ocplat integer,
    var_sym numeric,
    spec_sym numeric
);
CREATE TABLE IF NOT EXISTS poh_ocplat_heg (
    ocplat integer,
    vymahani integer
);
CREATE TABLE IF NOT EXISTS poh_ocplat_puvodni (
    ocplat integer,
    ocplat_puvodni numeric
);
-- unqualified table names resolve to schema fenix
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET search_path = fenix, public', current_database()); END $$;
