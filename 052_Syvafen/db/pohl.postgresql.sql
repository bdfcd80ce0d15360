-- Tables and columns of the receivables module (052) beyond those of 003_SyvafenFenixComUniServer/db/fenix_poh.postgresql.sql,
-- in their plainest form: columns as the GetStructure lists and FenDataAtr_* descriptions of the classes name them,
-- the first as primary key. PostgreSQL; run after that file, in the same schema.
CREATE TABLE IF NOT EXISTS poh_as_pohl_kalend (
    id_poh_kalend integer,
    pohl integer,
    id_kalend integer,
    id_kalend_nasl integer,
    PRIMARY KEY (id_poh_kalend)
);
CREATE TABLE IF NOT EXISTS poh_kalend (
    id_kalend integer,
    poc_splatek smallint,
    id_kalend_puv integer,
    PRIMARY KEY (id_kalend)
);
CREATE TABLE IF NOT EXISTS poh_datkal (
    id_kalend integer,
    dat_kalend timestamp
);
CREATE TABLE IF NOT EXISTS poh_popl (
    id_popl integer,
    rok smallint,
    poplatek numeric,
    id_popl_puv integer,
    PRIMARY KEY (id_popl)
);
CREATE TABLE IF NOT EXISTS poh_as_pohl_popl (
    id_pohl_popl integer,
    pohl integer,
    id_popl_nasl integer,
    PRIMARY KEY (id_pohl_popl)
);
CREATE TABLE IF NOT EXISTS poh_as_pohl_adresa (
    id_as_pohl_adresa integer,
    pohledavka_id integer,
    adresa_platce_id integer,
    zastupce_id integer,
    adresa_zastupce_id integer,
    adresa_nemovitosti_id integer,
    poznamka varchar(255),
    PRIMARY KEY (id_as_pohl_adresa)
);
CREATE TABLE IF NOT EXISTS poh_platba_pok (
    cislo_pok_dokladu integer,
    pohl integer,
    datum_platby timestamp,
    kc numeric,
    stor_pok varchar(1)
);
CREATE TABLE IF NOT EXISTS uc_param_ico (
    id_par integer,
    ico numeric,
    rok_od smallint,
    rok_do smallint,
    nazev_par varchar(255),
    hodnota_par varchar(255),
    PRIMARY KEY (id_par)
);
ALTER TABLE kdf_adresa ADD COLUMN IF NOT EXISTS centralni_reg_aktualizace timestamp;
ALTER TABLE kdf_adresa ADD COLUMN IF NOT EXISTS lokalni_reg_aktualizace timestamp;
ALTER TABLE kdf_adresa ADD COLUMN IF NOT EXISTS doruc_adr_postovni_prihradka varchar(255);
ALTER TABLE kdf_adresa ADD COLUMN IF NOT EXISTS doruc_adr_dodavaci_schranka varchar(255);
CREATE TABLE IF NOT EXISTS poh_evid (
    id_evid integer,
    pohl integer,
    evi1 smallint,
    evi2 numeric,
    evia varchar(255),
    evib varchar(255),
    evi3 smallint,
    evi4 smallint,
    evi5 numeric,
    evidat1 timestamp,
    evidat2 timestamp,
    evic varchar(255),
    evidat3 timestamp,
    evidat4 timestamp,
    evidat5 timestamp,
    evid varchar(255),
    evie varchar(255),
    evif varchar(255),
    evig varchar(255),
    evi6 numeric,
    adresa integer,
    evih varchar(255),
    evidat6 timestamp,
    evidat7 timestamp,
    jmeno_psa varchar(255),
    ockovani varchar(255),
    poznamka varchar(255),
    PRIMARY KEY (id_evid)
);
CREATE TABLE IF NOT EXISTS poh_komodp (
    komodp integer,
    pohl integer,
    nemov integer,
    bytc smallint,
    skupina smallint,
    zaskupinu smallint,
    jm_najem varchar(255),
    ico_rodne varchar(255),
    dluznik integer,
    adresa integer,
    prev_reg integer,
    prihldat1 timestamp,
    odhldat2 timestamp,
    id_zpobyt integer,
    kodzpobyt varchar(255),
    zmeoddat3 timestamp,
    zmedodat4 timestamp,
    pozn varchar(255),
    zaplaceno smallint,
    zapl_kc numeric,
    dluh numeric,
    prohlaseni varchar(1),
    cis_rekob varchar(255),
    PRIMARY KEY (komodp)
);
CREATE TABLE IF NOT EXISTS poh_dluznik_ire (
    id_dluznik integer,
    insolvencni_rejstrik_stav integer,
    insolvencni_rejstrik_datum timestamp,
    PRIMARY KEY (id_dluznik)
);
CREATE TABLE IF NOT EXISTS poh_rezervace_dokum (
    fenix_id integer,
    ident_dokumentu_ze_spisovky varchar(255),
    spisovka_kod smallint,
    cislo_jednaci varchar(255),
    vec varchar(255),
    rezervovano_kym varchar(255),
    rezervovano_kdy timestamp,
    id_dokumentu_fenix integer,
    ico_majitele numeric,
    PRIMARY KEY (fenix_id)
);
CREATE TABLE IF NOT EXISTS poh_adr_pro_spisovku (
    id_adr_pro_spisovku integer,
    ico_majitele numeric,
    typ_spisovky smallint,
    id_dokum_dodejky_fenix integer,
    id_hlavni_dokum_ve_spisovce varchar(255),
    typ_adresata smallint,
    prijmeni varchar(255),
    jmeno varchar(255),
    rodne_cislo varchar(255),
    datum_nar timestamp,
    nazev_firmy varchar(255),
    ico_firmy varchar(255),
    ulice_a_vp varchar(255),
    cis_domovni varchar(255),
    cis_orient varchar(255),
    cast_obce varchar(255),
    obec varchar(255),
    psc varchar(255),
    dodaci_posta varchar(255),
    stat varchar(255),
    postovni_sluzby varchar(255),
    zpusob_doruceni varchar(255),
    carovy_kod varchar(255),
    id_centralni_reg integer,
    id_lokalni_reg integer,
    centralni_reg_aktualizace timestamp,
    lokalni_reg_aktualizace timestamp,
    centralni_reg_overeni timestamp,
    PRIMARY KEY (id_adr_pro_spisovku)
);
CREATE TABLE IF NOT EXISTS sau_uziv_nast (
    id_nastaveni integer,
    id_login integer,
    id_apl smallint,
    nazev_polozky varchar(255),
    hodnota_polozky varchar(255),
    PRIMARY KEY (id_nastaveni)
);
CREATE TABLE IF NOT EXISTS aplikace (
    id_apl smallint,
    prefix_apl varchar(255),
    nazev_apl varchar(255),
    verze_apl integer,
    ver_dat_poc integer,
    ver_dat_kon integer,
    typ_apl varchar(255),
    datum_inst timestamp,
    info_apl varchar(255),
    spousteci_prik varchar(255),
    serial_num varchar(255),
    PRIMARY KEY (id_apl)
);
