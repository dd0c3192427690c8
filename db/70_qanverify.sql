-- frm_QAnVerify (C#, "QA and Verify"): the QA user's queues, card header and keyed data, pass,
-- verify, mismatch mark and the flip between the two PDFs of a card.
--
-- Queues (by files.qa_user = the QA user, @qaverfiedby):
--   status 'Q' (QA mode)     : keyed cards (processed = 1) not QA'd yet (qa_status = ''), plus the
--                              cards open in the user's manual-QA queue (frm_manualpopup)
--   status 'V' (verify mode) : cards QA'd and not verified yet (qa_status 'Q' = found correct,
--                              'VERIFIED' = corrected and saved by SO_FrmQaUpdatefileid)
-- Data verified correct stores the mode's letter in qa_status ('Q' then 'V'); pass stores 'PASSED'.

-- second PDF of a card (the back of a two-sided card): the flip shows the other one
CREATE TABLE IF NOT EXISTS file_dual_pdf (
    file_id    INT          NOT NULL,
    file_desc  VARCHAR(500) NOT NULL,
    PRIMARY KEY (file_id, file_desc)
);

DELIMITER //

DROP FUNCTION IF EXISTS qv_in_queue //
CREATE FUNCTION qv_in_queue(p_file INT, p_user INT, p_status VARCHAR(10)) RETURNS TINYINT
    READS SQL DATA
BEGIN
    IF UPPER(TRIM(COALESCE(p_status, 'Q'))) = 'V' THEN
        RETURN EXISTS (SELECT 1 FROM files f
                        WHERE f.file_id = p_file AND f.qa_user = p_user
                          AND f.qa_status IN ('Q', 'VERIFIED'));
    END IF;
    RETURN EXISTS (SELECT 1 FROM files f
                    WHERE f.file_id = p_file AND f.qa_user = p_user
                      AND f.processed = 1 AND f.qa_status = '')
        OR EXISTS (SELECT 1 FROM manual_qa_queue q
                    WHERE q.file_id = p_file AND q.uid = p_user AND q.done = 0);
END //

-- next / previous / first card of the queue (column 0, 0 when none)
DROP PROCEDURE IF EXISTS SO_FrmQaNextFileid //
CREATE PROCEDURE SO_FrmQaNextFileid(IN fileid INT, IN qaverfiedby VARCHAR(20), IN status VARCHAR(10))
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.file_id > COALESCE(fileid, 0)
       AND qv_in_queue(f.file_id, sc_to_int(qaverfiedby), status);
END //

DROP PROCEDURE IF EXISTS SO_FrmQaPrevFileid //
CREATE PROCEDURE SO_FrmQaPrevFileid(IN fileid INT, IN qaverfiedby VARCHAR(20), IN status VARCHAR(10))
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.file_id < COALESCE(fileid, 0)
       AND qv_in_queue(f.file_id, sc_to_int(qaverfiedby), status);
END //

DROP PROCEDURE IF EXISTS SO_FrmQaFirstFileid //
CREATE PROCEDURE SO_FrmQaFirstFileid(IN fileid INT, IN qaverfiedby VARCHAR(20), IN status VARCHAR(10))
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE qv_in_queue(f.file_id, sc_to_int(qaverfiedby), status);
END //

-- header of a card: 0 file_id, 1 file_desc, 2 entry user's name, 3 division (the office of its
-- drawer), 4 path of the PDF, 5 fstatus, 6 last_remark
DROP PROCEDURE IF EXISTS SO_FrmQaVerify_getfiledetails //
CREATE PROCEDURE SO_FrmQaVerify_getfiledetails(IN imglocation VARCHAR(500), IN fileid INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc, COALESCE(ue.USER_NAME, '') AS EntryBy,
           COALESCE(o.NAME, '') AS division, CONCAT(COALESCE(imglocation, ''), f.file_name) AS file_path,
           f.fstatus, COALESCE(f.last_remark, '') AS last_remark
      FROM files f
      LEFT JOIN users ue ON ue.id = f.entry_by
      LEFT JOIN drawers d ON d.ID = f.drawer_id
      LEFT JOIN cabinets c ON c.ID = d.cabinet_id
      LEFT JOIN offices o ON o.ID = c.office_id
     WHERE f.file_id = fileid;
END //

-- keyed data of a card in the generic screens' column order, as frm_dataentry loads it (the
-- order of Update_Data's parameters; 80 is the 2 lb system flag and 85 inches w.c.). No row when
-- nothing is stored.
DROP PROCEDURE IF EXISTS SO_FrmQaVerify_getfiledata //
CREATE PROCEDURE SO_FrmQaVerify_getfiledata(IN fileid INT)
BEGIN
    CALL SO_FrmDataentry_getfiledata(fileid);
END //

-- Pass to client: the card leaves the QA queues with the pass comment
DROP PROCEDURE IF EXISTS SO_FrmQaPass //
CREATE PROCEDURE SO_FrmQaPass(IN qaverfiedby VARCHAR(20), IN lastremark VARCHAR(1000), IN fileid VARCHAR(20))
BEGIN
    DECLARE v_file INT;
    DECLARE v_by INT;
    DECLARE v_remark VARCHAR(1000);
    SET v_file = sc_to_int(fileid);
    SET v_by = sc_to_int(qaverfiedby);
    SET v_remark = TRIM(COALESCE(lastremark, ''));
    UPDATE files f
       SET f.qa_status = 'PASSED', f.fstatus = 'PASSED', f.last_remark = v_remark,
           f.qa_verified_by = v_by, f.qa_verified_date = NOW()
     WHERE f.file_id = v_file;
    IF ROW_COUNT() > 0 THEN
        INSERT INTO service_card_remarks (file_id, remark_type, remark, remark_by, remark_date)
        VALUES (v_file, 'PASS', v_remark, v_by, NOW());
    END IF;
    UPDATE manual_qa_queue q SET q.done = 1 WHERE q.file_id = v_file AND q.done = 0;
END //

-- Data verified correct: @status 'Q' (QA mode) or 'V' (verify mode)
DROP PROCEDURE IF EXISTS SO_FrmQaVerified //
CREATE PROCEDURE SO_FrmQaVerified(IN status VARCHAR(10), IN qaverfiedby VARCHAR(20), IN fileid VARCHAR(20))
BEGIN
    DECLARE v_file INT;
    SET v_file = sc_to_int(fileid);
    UPDATE files f
       SET f.qa_status = UPPER(TRIM(status)), f.fstatus = 'QA VERIFIED',
           f.qa_verified_by = sc_to_int(qaverfiedby), f.qa_verified_date = NOW()
     WHERE f.file_id = v_file;
    UPDATE manual_qa_queue q SET q.done = 1 WHERE q.file_id = v_file AND q.done = 0;
END //

DROP PROCEDURE IF EXISTS SO_FrmQaMarkPassed //
CREATE PROCEDURE SO_FrmQaMarkPassed(IN fileid VARCHAR(20))
BEGIN
    UPDATE files f SET f.qa_status = 'PASSED', f.fstatus = 'PASSED' WHERE f.file_id = sc_to_int(fileid);
END //

-- QA found the keyed data not matching the card: logged before the corrected data is saved
DROP PROCEDURE IF EXISTS SO_FrmQaMissmatchStatusupdate //
CREATE PROCEDURE SO_FrmQaMissmatchStatusupdate(IN fileid VARCHAR(20))
BEGIN
    INSERT INTO mismatches (file_id, fieldname, field_values, created_by, created_date)
    SELECT f.file_id, 'QA', NULL, f.qa_user, NOW() FROM files f WHERE f.file_id = sc_to_int(fileid);
END //

-- a row when the card has a second PDF
DROP PROCEDURE IF EXISTS SO_FrmQacheckdualpdf //
CREATE PROCEDURE SO_FrmQacheckdualpdf(IN fileid VARCHAR(20), IN file_desc VARCHAR(500))
BEGIN
    SELECT p.file_id, p.file_desc FROM file_dual_pdf p WHERE p.file_id = sc_to_int(fileid) LIMIT 1;
END //

-- the other PDF of a two-PDF card: 0 its description, 1 its path; no row when there is none
DROP PROCEDURE IF EXISTS SO_FrmQaFlip //
CREATE PROCEDURE SO_FrmQaFlip(IN imagelocation VARCHAR(500), IN fileid VARCHAR(20), IN filedesc VARCHAR(500))
BEGIN
    DECLARE v_file INT;
    DECLARE v_main VARCHAR(500);
    DECLARE v_other VARCHAR(500);
    SET v_file = sc_to_int(fileid);
    SELECT f.file_name INTO v_main FROM files f WHERE f.file_id = v_file;
    IF TRIM(COALESCE(filedesc, '')) = TRIM(COALESCE(v_main, '')) THEN
        SELECT p.file_desc INTO v_other FROM file_dual_pdf p WHERE p.file_id = v_file ORDER BY p.file_desc LIMIT 1;
    ELSEIF EXISTS (SELECT 1 FROM file_dual_pdf p WHERE p.file_id = v_file) THEN
        SET v_other = v_main;
    END IF;
    IF v_other IS NOT NULL THEN
        SELECT v_other AS file_desc, CONCAT(COALESCE(imagelocation, ''), v_other) AS file_path;
    ELSE
        SELECT NULL AS file_desc, NULL AS file_path FROM DUAL WHERE 1 = 0;
    END IF;
END //

DELIMITER ;
