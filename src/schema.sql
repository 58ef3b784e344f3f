-- The tables the damage request page reads and writes (PostgreSQL).
CREATE TABLE hospital (
    mh_code     varchar(10) PRIMARY KEY,
    mhc_name    varchar(100) NOT NULL,
    mhn_decimal integer NOT NULL DEFAULT 2
);

CREATE TABLE outlet (
    ou_code  varchar(10) PRIMARY KEY,
    ouc_desc varchar(100) NOT NULL,
    mh_code  varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE users (
    us_code  varchar(10) PRIMARY KEY,
    usc_name varchar(100) NOT NULL,
    ou_code  varchar(10) NOT NULL REFERENCES outlet,
    mh_code  varchar(10) NOT NULL REFERENCES hospital
);

CREATE TABLE unit_type (
    ut_code  varchar(10) PRIMARY KEY,
    utc_desc varchar(50) NOT NULL
);

CREATE TABLE item (
    it_code  varchar(20) PRIMARY KEY,
    itc_desc varchar(200) NOT NULL,
    ut_code  varchar(10) NOT NULL REFERENCES unit_type
);

-- Each outlet's stock, batch by batch.
CREATE TABLE item_batch (
    ou_code     varchar(10) NOT NULL REFERENCES outlet,
    it_code     varchar(20) NOT NULL REFERENCES item,
    itc_batchno varchar(30) NOT NULL,
    itd_expdate date NOT NULL,
    itn_qty     numeric(12, 2) NOT NULL,
    itn_prate   numeric(12, 2) NOT NULL,
    PRIMARY KEY (ou_code, it_code, itc_batchno)
);

CREATE TABLE damage_request (
    drc_slno         integer PRIMARY KEY,
    ou_code          varchar(10) NOT NULL REFERENCES outlet,
    us_code          varchar(10) NOT NULL REFERENCES users,
    drc_mhcode       varchar(10),
    drd_date         timestamp NOT NULL,
    drc_description  text NOT NULL,
    drn_amount       numeric(14, 2) NOT NULL,
    drc_cancel       char(1) NOT NULL DEFAULT 'N',
    drc_canceluscode varchar(10),
    drc_approved     char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE damage_request_item (
    drc_slno        integer NOT NULL REFERENCES damage_request,
    drn_itemslno    integer NOT NULL,
    ou_code         varchar(10) NOT NULL,
    it_code         varchar(20) NOT NULL,
    drc_batchno     varchar(30) NOT NULL,
    drn_qty         numeric(12, 2) NOT NULL,
    drn_amount      numeric(14, 2) NOT NULL,
    drc_cancel      char(1) NOT NULL DEFAULT 'N',
    drc_approved    char(1) NOT NULL DEFAULT 'N',
    drc_rejected    char(1) NOT NULL DEFAULT 'N',
    drd_apprejdate  timestamp,
    drc_aprejuscode varchar(10),
    PRIMARY KEY (drc_slno, drn_itemslno),
    FOREIGN KEY (ou_code, it_code, drc_batchno) REFERENCES item_batch
);
