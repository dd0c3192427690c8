-- ViewandQA, ViewandGet_premise_PRIRATEC / S_Get_premise_PRIRATEC (they use the 30_entry
-- procedures), frm_vwMsg and frm_manualpopup.

DELIMITER //

-- header of a card for QA: 0 file_id, 1 file_desc (S3 key), 2 EntryBy (name of the entry user),
-- fstatus, QAP (decimal, never NULL), last_remark
DROP PROCEDURE IF EXISTS SO_FrmQagetfiledetails //
CREATE PROCEDURE SO_FrmQagetfiledetails(IN imglocation VARCHAR(500), IN fileid INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc,
           COALESCE(ue.USER_NAME, ua.USER_NAME, '') AS EntryBy,
           f.fstatus, COALESCE(f.QAP, 0) AS QAP, COALESCE(f.last_remark, '') AS last_remark,
           f.qa_status, f.qa_user
      FROM files f
      LEFT JOIN users ue ON ue.id = f.entry_by
      LEFT JOIN users ua ON ua.id = f.assigned_to
     WHERE f.file_id = fileid;
END //

-- keyed data for QA (same columns as SO_FrmDataentry_getfiledata, including last_remark)
DROP PROCEDURE IF EXISTS SO_FrmQagetfiledata //
CREATE PROCEDURE SO_FrmQagetfiledata(IN fileid INT)
BEGIN
    CALL SO_FrmDataentry_getfiledata(fileid);
END //

-- previous / next keyed card (any user) by file id; 0 when none
DROP PROCEDURE IF EXISTS SP_SQ_SelectQAPREV_VQ //
CREATE PROCEDURE SP_SQ_SelectQAPREV_VQ(IN fileid INT)
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.processed = 1
       AND f.file_id < COALESCE(fileid, 0);
END //

DROP PROCEDURE IF EXISTS SP_SQ_SelectQANEXT_VQ //
CREATE PROCEDURE SP_SQ_SelectQANEXT_VQ(IN fileid INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.processed = 1
       AND f.file_id > COALESCE(fileid, 0);
END //

-- QA UPDATE done: card verified by @qaverfiedby, remark kept as last_remark (and logged when
-- not blank), any manual-QA queue entry for the card is closed
DROP PROCEDURE IF EXISTS SO_FrmQaUpdatefileid //
CREATE PROCEDURE SO_FrmQaUpdatefileid(IN lastremark VARCHAR(1000), IN qaverfiedby VARCHAR(20), IN fileid VARCHAR(20))
BEGIN
    DECLARE v_file INT;
    DECLARE v_by INT;
    DECLARE v_remark VARCHAR(1000);
    SET v_file = sc_to_int(fileid);
    SET v_by = sc_to_int(qaverfiedby);
    SET v_remark = TRIM(COALESCE(lastremark, ''));
    UPDATE files f
       SET f.qa_status = 'VERIFIED',
           f.qa_verified_by = v_by,
           f.qa_verified_date = NOW(),
           f.fstatus = 'QA VERIFIED',
           f.last_remark = v_remark
     WHERE f.file_id = v_file;
    IF ROW_COUNT() > 0 AND v_remark <> '' THEN
        INSERT INTO service_card_remarks (file_id, remark_type, remark, remark_by, remark_date)
        VALUES (v_file, 'QA', v_remark, v_by, NOW());
    END IF;
    UPDATE manual_qa_queue q SET q.done = 1 WHERE q.file_id = v_file AND q.done = 0;
END //

-- remarks of a card for frm_vwMsg: 0 id (hidden), 1 file_id, 2 remark, 3 remark_by, 4 remark_date, 5 remark_type
DROP PROCEDURE IF EXISTS Service_card_remark //
CREATE PROCEDURE Service_card_remark(IN file_id INT)
BEGIN
    SELECT r.id, r.file_id, r.remark, COALESCE(u.USER_NAME, '') AS remark_by, r.remark_date, r.remark_type
      FROM service_card_remarks r
      LEFT JOIN users u ON u.id = r.remark_by
     WHERE r.file_id = file_id
     ORDER BY r.remark_date, r.id;
END //

-- queue the comma-separated file ids for manual QA by @uid (unknown or non-numeric ids are
-- skipped, an id already open in the user's queue is not queued twice); the card's QA user
-- becomes @uid
DROP PROCEDURE IF EXISTS User_manualQA //
CREATE PROCEDURE User_manualQA(IN file_id_LIST TEXT, IN uid INT)
BEGIN
    DECLARE v_rest TEXT;
    DECLARE v_item VARCHAR(100);
    DECLARE v_id INT;
    SET v_rest = COALESCE(file_id_LIST, '');
    WHILE v_rest <> '' DO
        SET v_item = TRIM(REPLACE(REPLACE(REPLACE(SUBSTRING_INDEX(v_rest, ',', 1), CHAR(13), ''), CHAR(10), ''), CHAR(9), ''));
        IF LOCATE(',', v_rest) > 0 THEN
            SET v_rest = SUBSTRING(v_rest, LOCATE(',', v_rest) + 1);
        ELSE
            SET v_rest = '';
        END IF;
        IF sc_to_int(v_item) IS NOT NULL AND uid IS NOT NULL THEN
            SET v_id = sc_to_int(v_item);
            IF EXISTS (SELECT 1 FROM files f WHERE f.file_id = v_id)
               AND NOT EXISTS (SELECT 1 FROM manual_qa_queue q WHERE q.file_id = v_id AND q.uid = uid AND q.done = 0) THEN
                INSERT INTO manual_qa_queue (file_id, uid, queued_date, done) VALUES (v_id, uid, NOW(), 0);
                UPDATE files f SET f.qa_user = uid WHERE f.file_id = v_id;
            END IF;
        END IF;
    END WHILE;
END //

-- first open manual-QA card of @uid (column file_id); no row when the queue is empty
DROP PROCEDURE IF EXISTS getmanualFileid //
CREATE PROCEDURE getmanualFileid(IN uid INT)
BEGIN
    SELECT q.file_id
      FROM manual_qa_queue q
     WHERE q.uid = uid
       AND q.done = 0
     ORDER BY q.id
     LIMIT 1;
END //

DELIMITER ;
