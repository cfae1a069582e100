-- Views, functions and stored procedures that the program reads or CALLs and does not create
-- itself. The views and procedures that the code creates (sp_query and sp_hitungStock in
-- ModulGlobal, CekDatabase...) are left to it, except sp_HitungStock: the start drops it
-- without IF EXISTS before it creates it again, so it has to be there first.
-- Loads after the table files (01..03); the server runs with lower_case_table_names=1.

-- ---------------------------------------------------------------------------------------------
-- Functions
-- ---------------------------------------------------------------------------------------------

-- Dates a serial reached its current service location, for the DURASI of frmLapStockService
-- and frmLapStockService2: taken in for service (LOKASI 1), sent to an outside service
-- (LOKASI 2), back from it (LOKASI 3). The latest such document counts; NULL when there is none.
DROP FUNCTION IF EXISTS `GET_TGLSERVICE`;
DELIMITER $$
CREATE FUNCTION `GET_TGLSERVICE` (pSN VARCHAR(50)) RETURNS DATETIME
READS SQL DATA
BEGIN
  RETURN (SELECT MAX(A.TGL) FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN=pSN);
END$$
DELIMITER ;

DROP FUNCTION IF EXISTS `GET_TGLSERVICEKIRIM`;
DELIMITER $$
CREATE FUNCTION `GET_TGLSERVICEKIRIM` (pSN VARCHAR(50)) RETURNS DATETIME
READS SQL DATA
BEGIN
  RETURN (SELECT MAX(A.TGL) FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE B.SN=pSN);
END$$
DELIMITER ;

DROP FUNCTION IF EXISTS `GET_TGLSERVICEKEMBALI`;
DELIMITER $$
CREATE FUNCTION `GET_TGLSERVICEKEMBALI` (pSN VARCHAR(50)) RETURNS DATETIME
READS SQL DATA
BEGIN
  RETURN (SELECT MAX(A.TGL) FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN=pSN);
END$$
DELIMITER ;

-- ---------------------------------------------------------------------------------------------
-- Procedures
-- ---------------------------------------------------------------------------------------------

-- sp_labarugi: run by the profit reports (frmLapLabaRugi, frmLapLabaRugiSupplier,
-- frmLapRekapLabaRugi, frmLapKomisiSales, frmLapRekapKomisiSales) once they have filled
-- LLABARUGI. Each row's revenue is its sales value (HARGA_JUAL_SN: the unit price of a serial,
-- price x quantity otherwise, the signed amount of a cash row) and its profit that value less
-- the purchase cost found for it (HARGA_BELI_SN).
DROP PROCEDURE IF EXISTS `sp_labarugi`;
DELIMITER $$
CREATE PROCEDURE `sp_labarugi` ()
BEGIN
  UPDATE LLABARUGI SET PENDAPATAN=IFNULL(HARGA_JUAL_SN,0),
    LABARUGI=IFNULL(HARGA_JUAL_SN,0) - IFNULL(HARGA_BELI_SN,0);
END$$
DELIMITER ;

-- sp_HitungStock: recounts MGUDANGDETIL for one item; called after every stock movement. The
-- body is the one that sp_hitungStock (ModulGlobal.8.vb) creates on the first start.
DROP PROCEDURE IF EXISTS `sp_HitungStock`;
DELIMITER $$
CREATE PROCEDURE `sp_HitungStock` (IN sCABANG VARCHAR(2),IN sKLP VARCHAR(3),IN sKode VARCHAR(5))
BEGIN
-- test 2
    DELETE FROM MGUDANGDETIL WHERE KLP=sKLP AND KODE=sKODE;
    DROP TABLE IF EXISTS TempStock;
    CREATE TEMPORARY TABLE TempStock(KLP NVARCHAR(3) DEFAULT NULL,KODE NVARCHAR(5) DEFAULT NULL,GD NVARCHAR(5) DEFAULT NULL,DEBET DOUBLE DEFAULT 0,KREDIT DOUBLE DEFAULT 0,AKHIR DOUBLE DEFAULT 0);
    
    stock: BEGIN
    DECLARE row_terakhir INT;
    DECLARE fKLP VARCHAR(3);
    DECLARE fKODE VARCHAR(5);
    DECLARE fGD VARCHAR(5);
    DECLARE fAWAL DOUBLE;
    DECLARE fDEBET DOUBLE;
    DECLARE fKREDIT DOUBLE;
    DECLARE fAKHIR DOUBLE;
    
    DECLARE csr_stock CURSOR FOR
    SELECT KLP,KODE,GD,SUM(AWAL) AS AWAL,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,SUM(DEBET) - SUM(KREDIT) AS AKHIR FROM(
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,B.QTY AS DEBET,0 AS KREDIT FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING IN ('2','4')
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,B.QTY AS DEBET,0 AS KREDIT FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING='1'
    UNION ALL
    SELECT B.KLP,B.KODE,A.DR_GD AS GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND IFNULL(A.USER_TERIMA,'')<>'' AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='0'
    UNION ALL
    SELECT B.KLP,B.KODE,A.KE_GD AS GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND IFNULL(A.USER_TERIMA,'')<>'' AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='0'
    UNION ALL
    SELECT B.KLP,B.KODE,A.DR_GD AS GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='1'
    UNION ALL
    SELECT B.KLP,B.KODE,A.KE_GD AS GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='1'
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.HPP ELSE B.QTY END AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.HPP ELSE B.QTY END AS KREDIT FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING IN ('2','4')
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING='1'
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP=sKLP AND B.KODE=sKode AND A.STATUS='BAYAR'
    
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TTUKARSNBELI A WHERE A.KLP=sKLP AND A.KODE=sKode
    UNION ALL
    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TTUKARSNBELI A WHERE A.KLP2=sKLP AND A.KODE2=sKode
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD AS GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TTUKARSNJUAL A WHERE A.KLP=sKLP AND A.KODE=sKode
    UNION ALL
    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD2 AS GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TTUKARSNJUAL A WHERE A.KLP2=sKLP AND A.KODE2=sKode
    
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TPOTONGNOTASERVICE A WHERE A.KLP=sKLP AND A.KODE=sKode AND A.STOCK='Y'
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TPOTONGNOTASERVICE2 A WHERE A.KLP=sKLP AND A.KODE=sKode
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TSWAPSTOCKSERVICE A WHERE A.KLP=sKLP AND A.KODE=sKode AND IFNULL(KIRIM,'N')='N'
    UNION ALL
    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD2 AS GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TSWAPSTOCKSERVICE A WHERE A.KLP2=sKLP AND A.KODE2=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')=''
    
    UNION ALL
    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TPENGEMBALIANSERVICEC A WHERE A.KLP=sKLP AND A.KODE=sKode
    
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTERIMARETUR2C B WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TGANTIRETUR2C B WHERE B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE B.KLP=sKLP AND B.KODE=sKode
    
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.KLP=sKLP AND B.KODE=sKode
    UNION ALL
    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.KLP=sKLP AND B.KODE=sKode
    ) T1 GROUP BY KLP,KODE,GD;
    
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;
    
    SET row_terakhir = 0;
    OPEN csr_stock;
    
    loop_row: WHILE(row_terakhir = 0) DO
    
      FETCH csr_stock INTO fKLP,fKODE,fGD,fAWAL,fDEBET,fKREDIT,fAKHIR;
      IF row_terakhir = 1 THEN
        LEAVE loop_row;
      END IF;
      
      IF EXISTS(SELECT * FROM MGUDANGDETIL WHERE GD=fGD AND KLP=fKLP AND KODE=fKODE) THEN
        UPDATE MGUDANGDETIL SET AWAL=fAWAL,MASUK=fDEBET,KELUAR=fKREDIT,STOCK=fAKHIR WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD;
      ELSE
        INSERT INTO MGUDANGDETIL(CABANG,GD,KLP,KODE,AWAL,MASUK,KELUAR,STOCK) VALUES (sCABANG,fGD,fKLP,fKODE,fAWAL,fDEBET,fKREDIT,fAKHIR);
      END IF;
      
    END WHILE loop_row;
    CLOSE csr_stock;
    END stock;
    
    DROP TABLE TempStock;
End$$
DELIMITER ;

-- The sp_createSN... procedures write the serial numbers of each tracked line (TRACKING 1) of one
-- document into that line's SN, one per CHAR(13)-ended entry, numbered "1. " ... when ADA_NOMOR
-- is 'Y', for the reports and receipts that print them. They have the shape of the code's own
-- sp_createSNTukarTambah (ModulGlobal.7.vb); a line without serials gets ''.

-- sp_createSNAWAL: opening stock (frmPersediaanAwal, frmLapPersediaanAwal).
DROP PROCEDURE IF EXISTS `sp_createSNAWAL`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNAWAL` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TPERSEDIAANAWALB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TPERSEDIAANAWALC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TPERSEDIAANAWALB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNBELI: purchases (frmPembelian, frmLapPembelian, frmLapPembelianDetil, frmLapDaftarImeiBeli).
DROP PROCEDURE IF EXISTS `sp_createSNBELI`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNBELI` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TBELIB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TBELIC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TBELIB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNGANTI: replacement returns to customers (frmGantiRetur2, frmLapGantiRetur).
DROP PROCEDURE IF EXISTS `sp_createSNGANTI`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNGANTI` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TGANTIRETURB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TGANTIRETURC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TGANTIRETURB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNJUAL: sales (frmLapPenjualan, frmLapPenjualanDetil, frmLapDaftarImeiJual, frmLapBonusPenjualan).
DROP PROCEDURE IF EXISTS `sp_createSNJUAL`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNJUAL` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TJUALB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TJUALC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TJUALB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNREFUNDBELI: purchase refunds (frmRefundPembelian, frmPotongNota2Supp, frmTerimaUangSupplier, frmLapRefundPembelian).
DROP PROCEDURE IF EXISTS `sp_createSNREFUNDBELI`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNREFUNDBELI` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TREFUNDBELIB WHERE NO_NOTA=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TREFUNDBELIC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TREFUNDBELIB SET SN=sSN WHERE NO_NOTA=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNREFUNDJUAL: sales refunds (frmRefundPenjualan, frmPotongNota2Pelanggan, frmLapRefundPenjualan).
DROP PROCEDURE IF EXISTS `sp_createSNREFUNDJUAL`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNREFUNDJUAL` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TREFUNDJUALB WHERE NO_NOTA=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TREFUNDJUALC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TREFUNDJUALB SET SN=sSN WHERE NO_NOTA=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNRETURBELI: purchase returns (frmLapReturPembelian).
DROP PROCEDURE IF EXISTS `sp_createSNRETURBELI`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNRETURBELI` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TRETURBELIB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TRETURBELIC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TRETURBELIB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNRETURJUAL: sales returns (frmLapReturPenjualan).
DROP PROCEDURE IF EXISTS `sp_createSNRETURJUAL`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNRETURJUAL` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TRETURJUALB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TRETURJUALC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TRETURJUALB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNTERIMA: returns received from suppliers (frmTerimaRetur, frmLapTerimaRetur).
DROP PROCEDURE IF EXISTS `sp_createSNTERIMA`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNTERIMA` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TTERIMARETURB WHERE NO_FAKTUR=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TTERIMARETURC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TTERIMARETURB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNTRANSFERGUDANG: warehouse transfers (frmTransferAntarGudang, frmLapTransferGudang, frmLapTransferGudangMarkUP).
DROP PROCEDURE IF EXISTS `sp_createSNTRANSFERGUDANG`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNTRANSFERGUDANG` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TTRANSFERGUDANGB WHERE NO_NOTA=BUKTI AND TRACKING='1';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TTRANSFERGUDANGC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TTRANSFERGUDANGB SET SN=sSN WHERE NO_NOTA=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNTUKARTAMBAH1: trade-ins, the lines coming in (TIPE_BARANG 'M', frmLapTukarTambah).
DROP PROCEDURE IF EXISTS `sp_createSNTUKARTAMBAH1`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNTUKARTAMBAH1` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TTUKARTAMBAHB WHERE NO_FAKTUR=BUKTI AND TRACKING='1' AND TIPE_BARANG='M';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TTUKARTAMBAHC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TTUKARTAMBAHB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

-- sp_createSNTUKARTAMBAH2: trade-ins, the other lines (frmLapTukarTambah).
DROP PROCEDURE IF EXISTS `sp_createSNTUKARTAMBAH2`;
DELIMITER $$
CREATE PROCEDURE `sp_createSNTUKARTAMBAH2` (BUKTI varchar(20), ADA_NOMOR varchar(1))
BEGIN
  DECLARE row_terakhir INT;
  DECLARE fRECNUM DOUBLE;
  DECLARE sSN TEXT;
  DECLARE csr_barang CURSOR FOR
    SELECT RECNUM FROM TTUKARTAMBAHB WHERE NO_FAKTUR=BUKTI AND TRACKING='1' AND TIPE_BARANG<>'M';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;

  SET row_terakhir = 0;
  OPEN csr_barang;
  loop_row: WHILE (row_terakhir = 0) DO
    FETCH csr_barang INTO fRECNUM;
    IF row_terakhir = 1 THEN
      LEAVE loop_row;
    END IF;

    _sn: BEGIN
      DECLARE row_terakhir2 INT;
      DECLARE fSN VARCHAR(50);
      DECLARE fNO INT;
      DECLARE csr_sn CURSOR FOR
        SELECT SN FROM TTUKARTAMBAHC WHERE RECNUM_BARANG=fRECNUM ORDER BY INPOS;
      DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir2=1;

      SET sSN = '';
      SET fNO = 1;
      SET row_terakhir2 = 0;
      OPEN csr_sn;
      loop_row2: WHILE (row_terakhir2 = 0) DO
        FETCH csr_sn INTO fSN;
        IF row_terakhir2 = 1 THEN
          LEAVE loop_row2;
        END IF;
        IF ADA_NOMOR = 'Y' THEN
          SET sSN = CONCAT(sSN, fNO, '. ', fSN, CHAR(13));
        ELSE
          SET sSN = CONCAT(sSN, fSN, CHAR(13));
        END IF;
        SET fNO = fNO + 1;
      END WHILE loop_row2;
      CLOSE csr_sn;
    END _sn;

    UPDATE TTUKARTAMBAHB SET SN=sSN WHERE NO_FAKTUR=BUKTI AND RECNUM=fRECNUM;
  END WHILE loop_row;
  CLOSE csr_barang;
END$$
DELIMITER ;

