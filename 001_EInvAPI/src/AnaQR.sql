-- The SALES table of AnaQR.mdb (Access, in the JSON folder) that Form1's "Save Qr Code" reads and fills.
CREATE TABLE SALES (
    S_INV_NO TEXT(50),
    S_INV_DATE TEXT(10),
    QRTEXT MEMO,
    QRPNG LONGBINARY,
    IRNTEXT TEXT(64),
    ACKTEXT TEXT(20),
    ACKDT TEXT(10),
    EWAYTEXT TEXT(20)
);
