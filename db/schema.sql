-- The tables that WMSViewHold and WMSRELUpdt read and write, with the columns their queries name.
-- The forms' SQL uses SQL Server's two-argument isnull(x, y).
create function isnull(anycompatible, anycompatible) returns anycompatible language sql immutable as 'select coalesce($1, $2)';

create table adbranches (
    brancode integer primary key,
    brandesc text
);

-- postdate: the last day of the posted period, as 'yyyy-MM-dd' text (sDtQuery).
create table adsetup (
    postdate text
);

create table glaccts (
    brancode integer not null,
    acctcode text not null,
    acctdesc text,
    strno text,
    primary key (brancode, acctcode)
);

create table icitembrands (
    brandcode text primary key,
    branddesc text
);

create table icitems (
    itemcode text primary key,
    refitemcode text,
    itemdesc text,
    packsize text,
    pkngunit text,
    brandcode text
);

-- Document headers: outward documents (WMSOTW) and the releases (WMSREL) that refer to them.
-- The stamps hold '' or 'yyyy/MM/dd HH:mm' text.
create table glmast (
    brancode integer not null,
    vochtype text not null,
    vochno text not null,
    vochdate date,
    corrcode text,
    corrdesc text,
    prtyname text,
    address text,
    telno text,
    spercode text,
    refbrancode integer,
    refvochtype text,
    refvochno text,
    refno text,
    refdate date,
    trantype text,
    remarks text,
    footer1 text,
    footer2 text,
    iscancel integer default 0,
    cancuser text,
    cancdttm text,
    entruser text,
    entrdttm text,
    updtuser text,
    updtdttm text,
    primary key (brancode, vochtype, vochno)
);

-- Document lines: holdqty on outward lines, releaseqty on release lines.
create table wmstran (
    brancode integer not null,
    vochtype text not null,
    vochno text not null,
    tranno integer not null,
    vochdate date,
    locacode integer,
    itemcode text,
    itemdesc text,
    holdqty numeric,
    releaseqty numeric,
    freeqty numeric,
    rate numeric,
    amount numeric,
    discpct numeric,
    discamnt numeric,
    staxpct numeric,
    staxamnt numeric,
    netamnt numeric,
    calccost integer,
    costqty numeric,
    stcktran integer,
    drcrtype text,
    drcrsign integer,
    crqty numeric,
    drqty numeric,
    iscancel integer default 0,
    primary key (brancode, vochtype, vochno, tranno)
);
