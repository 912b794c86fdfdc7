-- Batch lines of goods received notes: one row a batch of an item on a note.
CREATE TABLE GRN_BATCH (
    GRN_SLNO    varchar(20) NOT NULL,
    ITC_CODE    varchar(20) NOT NULL,
    ITC_BATCHNO varchar(30) NOT NULL,
    ITD_EXPDATE date,
    PDN_QTY     numeric(12,2),
    ITC_PURTYPE char(1),
    PDN_FREE    numeric(12,2),
    ITC_FRETYPE char(1),
    PDN_RATE    numeric(12,2),
    PDN_TAXAMT  numeric(12,2),
    ITN_MRP     numeric(12,2),
    ITC_MRPTYPE char(1)
);
