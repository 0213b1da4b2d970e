-- forms2print.db, the SQLite database program.php reads from its working folder:
-- the bills to print, the coupon dates per district and tax type, the text of the form's boxes,
-- and the batch counter that names the PDF (program.php adds 1 before printing: batch 0 gives 1.pdf).
CREATE TABLE config (mykey TEXT PRIMARY KEY, myvalue TEXT);
INSERT INTO config (mykey, myvalue) VALUES ('batch', '0');

CREATE TABLE taxrates (
    mcode TEXT, taxtype TEXT,
    c1by TEXT, c2by TEXT, c3by TEXT, c4by TEXT, c5by TEXT, c6by TEXT, c1after TEXT, c2after TEXT, c3after TEXT, c4after TEXT, c5after TEXT, c6after TEXT
);

-- One row per printed line of a box; rows are read by position: 2 font, 3 style, 4 size, 5 align,
-- 6 bullet, 7 text, 8-11 font/style/size/text of a second segment, 12-15 of a third (NULL: none).
CREATE TABLE formbox (
    FormID TEXT, mcode TEXT, taxtype TEXT, boxid TEXT, line INTEGER,
    font TEXT, fonttype TEXT, fontsize REAL, align TEXT, bullet TEXT, `text` TEXT,
    fontA TEXT, fonttypeA TEXT, fontsizeA REAL, textA TEXT, fontB TEXT, fonttypeB TEXT, fontsizeB REAL, textB TEXT
);

CREATE TABLE taxbillstoprint (
    parcel TEXT, taxtype TEXT, LOOKUP TEXT, SEQ TEXT, traysort TEXT, imbarcode TEXT, NAME TEXT, ADD1 TEXT, ADD2 TEXT, ADD3 TEXT, ADD4 TEXT, LOT1 TEXT, LOT2 TEXT, LOT3 TEXT,
    coupononly TEXT, blackbox TEXT, backpage TEXT, percapitaonly TEXT, installments TEXT, INTERIM TEXT,
    H1 TEXT, H2 TEXT, H3 TEXT, H4 TEXT, H5 TEXT, H6 TEXT, H7 TEXT, H8 TEXT, BOX1A TEXT, BOX2A TEXT, BOX2B TEXT, BOX5A TEXT, BOX5B TEXT, BOX5C TEXT,
    HASSM1 TEXT, HASSM2 TEXT, HASSM3 TEXT, ASSM1 TEXT, ASSM2 TEXT, ASSM3 TEXT, Assessment TEXT, reduced_assessment TEXT,
    M1 TEXT, M2 TEXT, M3 TEXT, M4 TEXT, M5 TEXT, M6 TEXT, M7 TEXT, M8 TEXT, A1 TEXT, A2 TEXT, A3 TEXT, A4 TEXT, A5 TEXT, A6 TEXT, A7 TEXT, A8 TEXT, D1 TEXT, D2 TEXT, D3 TEXT, D4 TEXT, D5 TEXT, D6 TEXT, D7 TEXT, D8 TEXT, P1 TEXT, P2 TEXT, P3 TEXT, P4 TEXT, P5 TEXT, P6 TEXT, P7 TEXT, P8 TEXT, PZ1 TEXT, PZ2 TEXT, PZ3 TEXT, PZ4 TEXT, PZ5 TEXT, PZ6 TEXT, PZ7 TEXT, PZ8 TEXT,
    DT1 TEXT, DT2 TEXT, DT3 TEXT, DT4 TEXT, DT5 TEXT, DT6 TEXT, c1by TEXT, c2by TEXT, c3by TEXT, c4by TEXT, c5by TEXT, c6by TEXT, c1after TEXT, c2after TEXT, c3after TEXT, c4after TEXT, c5after TEXT, c6after TEXT,
    Face TEXT, Discount TEXT, Penalty TEXT, discountpct TEXT, penaltypct TEXT, payments INTEGER, payment_amount TEXT, first_payment TEXT, penalty_payment TEXT, last_penalty_payment TEXT
);
