-- The tables of the Medication Error Reporting Form. Run at every start: it creates what is missing.

-- One row an admission, with the header's fields.
CREATE TABLE IF NOT EXISTS inpatient (
    ip_no text PRIMARY KEY,
    pt_no text NOT NULL,
    admitdate timestamp NOT NULL,
    sex char(1),
    yearage integer,
    monthage integer,
    dayage integer,
    patientname text NOT NULL,
    nursingstation text,
    bedno text,
    roomtype text NOT NULL,
    bedcode text,
    rmc_desc text,
    doctorname text
);

CREATE TABLE IF NOT EXISTS medicine (
    it_code text PRIMARY KEY,
    itc_desc text NOT NULL
);

CREATE TABLE IF NOT EXISTS frequency (
    ds_code text PRIMARY KEY,
    dsc_alias text NOT NULL
);

-- The reports; mec_route holds the drug form's code (I, T, L, O) and the flags Y or N.
CREATE TABLE IF NOT EXISTS medication_error (
    men_slno integer PRIMARY KEY,
    pt_no text NOT NULL,
    ip_no text NOT NULL,
    med_incidate date,
    it_code text,
    mec_dose text,
    ds_code text,
    mec_route char(1),
    mec_aewrongpat char(1),
    mec_aewrongmed char(1),
    mec_aewrongdose char(1),
    mec_aewrongtime char(1),
    mec_aewrongroute char(1),
    mec_transverror char(1),
    mec_teprescerror char(1),
    mec_tedispenerror char(1),
    mec_teothers char(1),
    mec_ocnearmiss char(1),
    mec_ouadvevent char(1),
    mec_ousentevent char(1),
    mec_routeother text,
    mec_descrincident text,
    mec_immedaction text,
    mec_routecasanal text,
    mec_prventaction text,
    us_code text NOT NULL
);
