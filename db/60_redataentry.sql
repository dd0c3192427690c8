-- frm_redataentry, the second keying of a card (generic screen, 14 card types).
-- The first keying is the card's row in service_data (frm_dataentry, columns of
-- 25_dataentry_columns.sql); the second keying is kept beside it in service_redata, same columns.
-- SUBMIT stores the second keying and logs every field that differs from the first in mismatches.
-- Which cards: those assigned to the user (files.assigned_to) that have a first keying.

CREATE TABLE IF NOT EXISTS service_redata (
    file_id INT NOT NULL PRIMARY KEY,
    file_name TEXT NOT NULL DEFAULT '',
    file_type TEXT NOT NULL DEFAULT '',
    add_streetno TEXT NOT NULL DEFAULT '',
    add_prefix TEXT NOT NULL DEFAULT '',
    add_prefix_2 TEXT NOT NULL DEFAULT '',
    add_streetname TEXT NOT NULL DEFAULT '',
    add_suffix TEXT NOT NULL DEFAULT '',
    street_suffix_cd TEXT NOT NULL DEFAULT '',
    name TEXT NOT NULL DEFAULT '',
    date_installed DATETIME NOT NULL DEFAULT '1900-01-01',
    city TEXT NOT NULL DEFAULT '',
    subdivision TEXT NOT NULL DEFAULT '',
    service_wo_no TEXT NOT NULL DEFAULT '',
    pipe_size TEXT NOT NULL DEFAULT '',
    pipe_type TEXT NOT NULL DEFAULT '',
    pressure TEXT NOT NULL DEFAULT '',
    size_of_tap TEXT NOT NULL DEFAULT '',
    length_main_to_curb_valve_ft INT NOT NULL DEFAULT 0,
    length_main_to_curb_valve_in INT NOT NULL DEFAULT 0,
    length_curb_valve_to_property_line_ft INT NOT NULL DEFAULT 0,
    length_curb_valve_to_property_line_in INT NOT NULL DEFAULT 0,
    length_main_to_property_line_ft INT NOT NULL DEFAULT 0,
    length_main_to_property_line_in INT NOT NULL DEFAULT 0,
    length_property_line_to_meter_ft INT NOT NULL DEFAULT 0,
    length_property_line_to_meter_in INT NOT NULL DEFAULT 0,
    size_of_main TEXT NOT NULL DEFAULT '',
    type_of_main TEXT NOT NULL DEFAULT '',
    depth_of_main TEXT NOT NULL DEFAULT '',
    tested_with TEXT NOT NULL DEFAULT '',
    tested_to TEXT NOT NULL DEFAULT '',
    psig_for_minutes TEXT NOT NULL DEFAULT '',
    installed_by_contractor TEXT NOT NULL DEFAULT '',
    foreman TEXT NOT NULL DEFAULT '',
    remark TEXT NOT NULL DEFAULT '',
    PREMISE_NO TEXT NOT NULL DEFAULT '',
    f_stub TINYINT NOT NULL DEFAULT 0,
    f_inserted TINYINT NOT NULL DEFAULT 0,
    f_retired TINYINT NOT NULL DEFAULT 0,
    f_leak TINYINT NOT NULL DEFAULT 0,
    f_split TINYINT NOT NULL DEFAULT 0,
    pipe_condition TEXT NOT NULL DEFAULT '',
    lenmtrtomain INT NOT NULL DEFAULT 0,
    sceginspect TEXT NOT NULL DEFAULT '',
    nature_of_work TEXT NOT NULL DEFAULT '',
    kind_of_joint TEXT NOT NULL DEFAULT '',
    split_sleeve TEXT NOT NULL DEFAULT '',
    loc_of_cock TEXT NOT NULL DEFAULT '',
    kind_of_box TEXT NOT NULL DEFAULT '',
    type_coating TEXT NOT NULL DEFAULT '',
    DATE_ABANDON DATETIME NOT NULL DEFAULT '1900-01-01',
    reason_of_abandon TEXT NOT NULL DEFAULT '',
    f_noblow TINYINT NOT NULL DEFAULT 0,
    f_gassource TINYINT NOT NULL DEFAULT 0,
    f_tappingtee TINYINT NOT NULL DEFAULT 0,
    f_linesealed TINYINT NOT NULL DEFAULT 0,
    f_defcoatcor TINYINT NOT NULL DEFAULT 0,
    f_multimeter TINYINT NOT NULL DEFAULT 0,
    f_serstop TINYINT NOT NULL DEFAULT 0,
    f_cathodpro TINYINT NOT NULL DEFAULT 0,
    f_tee TINYINT NOT NULL DEFAULT 0,
    f_taptee TINYINT NOT NULL DEFAULT 0,
    f_galvanized TINYINT NOT NULL DEFAULT 0,
    tap_t_size TEXT NOT NULL DEFAULT '',
    tap_t_inlet TEXT NOT NULL DEFAULT '',
    tap_t_outlet TEXT NOT NULL DEFAULT '',
    f_insulated TINYINT NOT NULL DEFAULT 0,
    f_anoderiser TINYINT NOT NULL DEFAULT 0,
    otheranode_lbs TEXT NOT NULL DEFAULT '',
    connection_data TEXT NOT NULL DEFAULT '',
    misc_card_type TEXT NOT NULL DEFAULT '',
    f_relocate TINYINT NOT NULL DEFAULT 0,
    f_replace TINYINT NOT NULL DEFAULT 0,
    STREET_LOCATION_1_CD TEXT NOT NULL DEFAULT '',
    STREET_LOCATION_2_CD TEXT NOT NULL DEFAULT '',
    created_date DATETIME NULL,
    updated_date DATETIME NULL
);

ALTER TABLE files
    ADD COLUMN IF NOT EXISTS reentry_done TINYINT NOT NULL DEFAULT 0,
    ADD COLUMN IF NOT EXISTS reentry_date DATETIME NULL;

DELIMITER //

-- flag text from the screen ("True"/"False"/"" from SUBMIT, 1/0 from UPDATE) -> 1/0
DROP FUNCTION IF EXISTS sc_redata_flag //
CREATE FUNCTION sc_redata_flag(s VARCHAR(10)) RETURNS TINYINT
    DETERMINISTIC
BEGIN
    RETURN UPPER(TRIM(COALESCE(s, ''))) IN ('TRUE', '1');
END //

-- ---------------------------------------------------------------- navigation (0 = none)

DROP PROCEDURE IF EXISTS SO_FrmReDataentry_NextFileid //
CREATE PROCEDURE SO_FrmReDataentry_NextFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.file_id > COALESCE(fileid, 0)
       AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id);
END //

DROP PROCEDURE IF EXISTS SO_FrmReDataentry_PrevFileid //
CREATE PROCEDURE SO_FrmReDataentry_PrevFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.file_id < COALESCE(fileid, 0)
       AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id);
END //

DROP PROCEDURE IF EXISTS SO_FrmReDataentry_FirstFileid //
CREATE PROCEDURE SO_FrmReDataentry_FirstFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id);
END //

DROP PROCEDURE IF EXISTS SO_FrmReDataentry_LastFileid //
CREATE PROCEDURE SO_FrmReDataentry_LastFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id);
END //

-- ---------------------------------------------------------------- the card

-- 0 file_id, 1 file_desc, 2 fstatus, 3 division, 4 the PDF (image location + file name).
-- Only a card assigned to @assignedto (NULL/0 = any user).
DROP PROCEDURE IF EXISTS SO_FrmReDataentry_getfiledetails //
CREATE PROCEDURE SO_FrmReDataentry_getfiledetails(IN imglocation VARCHAR(500), IN fileid INT, IN assignedto INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc, f.fstatus, f.division,
           CONCAT(COALESCE(imglocation, ''), f.file_name) AS file_path
      FROM files f
     WHERE f.file_id = fileid
       AND (assignedto IS NULL OR assignedto = 0 OR f.assigned_to = assignedto);
END //

-- the four folder levels of the card: environment, office, cabinet, drawer
DROP PROCEDURE IF EXISTS get_folder_str //
CREATE PROCEDURE get_folder_str(IN file_id INT)
BEGIN
    SELECT COALESCE(e.NAME, ''), COALESCE(o.NAME, ''), COALESCE(c.NAME, ''), COALESCE(dr.NAME, '')
      FROM files f
      LEFT JOIN drawers dr ON dr.ID = f.drawer_id
      LEFT JOIN cabinets c ON c.ID = dr.cabinet_id
      LEFT JOIN offices o ON o.ID = c.office_id
      LEFT JOIN environments e ON e.ID = o.env_id
     WHERE f.file_id = file_id;
END //

-- SO_FrmQacheckdualpdf (a row when the card has a second PDF) is in 70_qanverify.sql.

-- the second keying of a card by column position, in the order of the save parameters
-- (0 file_id, 1 file_name, 2 file_type, 3-8 address, 9 name, 10 date_installed, ... 35 PREMISE_NO,
-- 36-40 flags, ... 71-72 relocate/replace, 73-74 street location); flags as "True"/"False".
-- No row when the card has not been re-keyed yet.
DROP PROCEDURE IF EXISTS SO_FrmReDataentry_getfiledata //
CREATE PROCEDURE SO_FrmReDataentry_getfiledata(IN fileid INT)
BEGIN
    SELECT r.file_id, r.file_name, r.file_type, r.add_streetno, r.add_prefix, r.add_prefix_2,
           r.add_streetname, r.add_suffix, r.street_suffix_cd, r.name, r.date_installed, r.city,
           r.subdivision, r.service_wo_no, r.pipe_size, r.pipe_type, r.pressure, r.size_of_tap,
           r.length_main_to_curb_valve_ft, r.length_main_to_curb_valve_in,
           r.length_curb_valve_to_property_line_ft, r.length_curb_valve_to_property_line_in,
           r.length_main_to_property_line_ft, r.length_main_to_property_line_in,
           r.length_property_line_to_meter_ft, r.length_property_line_to_meter_in, r.size_of_main,
           r.type_of_main, r.depth_of_main, r.tested_with, r.tested_to, r.psig_for_minutes,
           r.installed_by_contractor, r.foreman, r.remark, r.PREMISE_NO,
           IF(r.f_stub, 'True', 'False') AS f_stub, IF(r.f_inserted, 'True', 'False') AS f_inserted,
           IF(r.f_retired, 'True', 'False') AS f_retired, IF(r.f_leak, 'True', 'False') AS f_leak,
           IF(r.f_split, 'True', 'False') AS f_split, r.pipe_condition, r.lenmtrtomain,
           r.sceginspect, r.nature_of_work, r.kind_of_joint, r.split_sleeve, r.loc_of_cock,
           r.kind_of_box, r.type_coating, r.DATE_ABANDON, r.reason_of_abandon,
           IF(r.f_noblow, 'True', 'False') AS f_noblow,
           IF(r.f_gassource, 'True', 'False') AS f_gassource,
           IF(r.f_tappingtee, 'True', 'False') AS f_tappingtee,
           IF(r.f_linesealed, 'True', 'False') AS f_linesealed,
           IF(r.f_defcoatcor, 'True', 'False') AS f_defcoatcor,
           IF(r.f_multimeter, 'True', 'False') AS f_multimeter,
           IF(r.f_serstop, 'True', 'False') AS f_serstop,
           IF(r.f_cathodpro, 'True', 'False') AS f_cathodpro, IF(r.f_tee, 'True', 'False') AS f_tee,
           IF(r.f_taptee, 'True', 'False') AS f_taptee,
           IF(r.f_galvanized, 'True', 'False') AS f_galvanized, r.tap_t_size, r.tap_t_inlet,
           r.tap_t_outlet, IF(r.f_insulated, 'True', 'False') AS f_insulated,
           IF(r.f_anoderiser, 'True', 'False') AS f_anoderiser, r.otheranode_lbs, r.connection_data,
           r.misc_card_type, IF(r.f_relocate, 'True', 'False') AS f_relocate,
           IF(r.f_replace, 'True', 'False') AS f_replace, r.STREET_LOCATION_1_CD,
           r.STREET_LOCATION_2_CD
      FROM service_redata r
     WHERE r.file_id = fileid;
END //

-- REWIND: the second keying of @fileid (the caller passes the previous card's id)
DROP PROCEDURE IF EXISTS SO_FrmReDataentry_Rewind //
CREATE PROCEDURE SO_FrmReDataentry_Rewind(IN fileid INT)
BEGIN
    CALL SO_FrmReDataentry_getfiledata(fileid);
END //

-- ---------------------------------------------------------------- save

-- SUBMIT: stores the second keying (a second SUBMIT replaces it).  Dates as text (blank =
-- 1900-01-01), flags as text, lengths as numbers.
DROP PROCEDURE IF EXISTS AddReNew_Data //
CREATE PROCEDURE AddReNew_Data(
    IN `file_id` VARCHAR(20), IN `file_name` VARCHAR(500), IN `file_type` VARCHAR(200),
    IN `add_streetno` VARCHAR(200), IN `add_prefix` VARCHAR(200), IN `add_prefix_2` VARCHAR(200),
    IN `add_streetname` VARCHAR(200), IN `add_suffix` VARCHAR(200),
    IN `street_suffix_cd` VARCHAR(200), IN `name` VARCHAR(200), IN `date_installed` VARCHAR(200),
    IN `city` VARCHAR(200), IN `subdivision` VARCHAR(200), IN `service_wo_no` VARCHAR(200),
    IN `pipe_size` VARCHAR(200), IN `pipe_type` VARCHAR(200), IN `pressure` VARCHAR(200),
    IN `size_of_tap` VARCHAR(200), IN `length_main_to_curb_valve_ft` INT,
    IN `length_main_to_curb_valve_in` INT, IN `length_curb_valve_to_property_line_ft` INT,
    IN `length_curb_valve_to_property_line_in` INT, IN `length_main_to_property_line_ft` INT,
    IN `length_main_to_property_line_in` INT, IN `length_property_line_to_meter_ft` INT,
    IN `length_property_line_to_meter_in` INT, IN `size_of_main` VARCHAR(200),
    IN `type_of_main` VARCHAR(200), IN `depth_of_main` VARCHAR(200), IN `tested_with` VARCHAR(200),
    IN `tested_to` VARCHAR(200), IN `psig_for_minutes` VARCHAR(200),
    IN `installed_by_contractor` VARCHAR(200), IN `foreman` VARCHAR(200), IN `remark` VARCHAR(1000),
    IN `PREMISE_NO` VARCHAR(200), IN `f_stub` VARCHAR(200), IN `f_inserted` VARCHAR(200),
    IN `f_retired` VARCHAR(200), IN `f_leak` VARCHAR(200), IN `f_split` VARCHAR(200),
    IN `pipe_condition` VARCHAR(200), IN `lenmtrtomain` INT, IN `sceginspect` VARCHAR(200),
    IN `nature_of_work` VARCHAR(200), IN `kind_of_joint` VARCHAR(200),
    IN `split_sleeve` VARCHAR(200), IN `loc_of_cock` VARCHAR(200), IN `kind_of_box` VARCHAR(200),
    IN `type_coating` VARCHAR(200), IN `DATE_ABANDON` VARCHAR(200),
    IN `reason_of_abandon` VARCHAR(200), IN `f_noblow` VARCHAR(200), IN `f_gassource` VARCHAR(200),
    IN `f_tappingtee` VARCHAR(200), IN `f_linesealed` VARCHAR(200), IN `f_defcoatcor` VARCHAR(200),
    IN `f_multimeter` VARCHAR(200), IN `f_serstop` VARCHAR(200), IN `f_cathodpro` VARCHAR(200),
    IN `f_tee` VARCHAR(200), IN `f_taptee` VARCHAR(200), IN `f_galvanized` VARCHAR(200),
    IN `tap_t_size` VARCHAR(200), IN `tap_t_inlet` VARCHAR(200), IN `tap_t_outlet` VARCHAR(200),
    IN `f_insulated` VARCHAR(200), IN `f_anoderiser` VARCHAR(200), IN `otheranode_lbs` VARCHAR(200),
    IN `connection_data` VARCHAR(200), IN `misc_card_type` VARCHAR(200),
    IN `f_relocate` VARCHAR(200), IN `f_replace` VARCHAR(200),
    IN `STREET_LOCATION_1_CD` VARCHAR(200), IN `STREET_LOCATION_2_CD` VARCHAR(200))
BEGIN
    DECLARE v_file INT;
    SET v_file = sc_to_int(`file_id`);
    IF v_file IS NULL OR v_file <= 0 THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'File ID is missing.';
    END IF;
    DELETE FROM service_redata WHERE service_redata.file_id = v_file;
    INSERT INTO service_redata (file_id, file_name, file_type, add_streetno, add_prefix, add_prefix_2, add_streetname,
        add_suffix, street_suffix_cd, name, date_installed, city, subdivision, service_wo_no,
        pipe_size, pipe_type, pressure, size_of_tap, length_main_to_curb_valve_ft,
        length_main_to_curb_valve_in, length_curb_valve_to_property_line_ft,
        length_curb_valve_to_property_line_in, length_main_to_property_line_ft,
        length_main_to_property_line_in, length_property_line_to_meter_ft,
        length_property_line_to_meter_in, size_of_main, type_of_main, depth_of_main, tested_with,
        tested_to, psig_for_minutes, installed_by_contractor, foreman, remark, PREMISE_NO, f_stub,
        f_inserted, f_retired, f_leak, f_split, pipe_condition, lenmtrtomain, sceginspect,
        nature_of_work, kind_of_joint, split_sleeve, loc_of_cock, kind_of_box, type_coating,
        DATE_ABANDON, reason_of_abandon, f_noblow, f_gassource, f_tappingtee, f_linesealed,
        f_defcoatcor, f_multimeter, f_serstop, f_cathodpro, f_tee, f_taptee, f_galvanized,
        tap_t_size, tap_t_inlet, tap_t_outlet, f_insulated, f_anoderiser, otheranode_lbs,
        connection_data, misc_card_type, f_relocate, f_replace, STREET_LOCATION_1_CD,
        STREET_LOCATION_2_CD, created_date, updated_date)
    VALUES (v_file, COALESCE(`file_name`, ''), COALESCE(`file_type`, ''), COALESCE(`add_streetno`, ''),
        COALESCE(`add_prefix`, ''), COALESCE(`add_prefix_2`, ''), COALESCE(`add_streetname`, ''),
        COALESCE(`add_suffix`, ''), COALESCE(`street_suffix_cd`, ''), COALESCE(`name`, ''),
        sc_to_date(`date_installed`), COALESCE(`city`, ''), COALESCE(`subdivision`, ''),
        COALESCE(`service_wo_no`, ''), COALESCE(`pipe_size`, ''), COALESCE(`pipe_type`, ''),
        COALESCE(`pressure`, ''), COALESCE(`size_of_tap`, ''),
        COALESCE(`length_main_to_curb_valve_ft`, 0), COALESCE(`length_main_to_curb_valve_in`, 0),
        COALESCE(`length_curb_valve_to_property_line_ft`, 0),
        COALESCE(`length_curb_valve_to_property_line_in`, 0),
        COALESCE(`length_main_to_property_line_ft`, 0),
        COALESCE(`length_main_to_property_line_in`, 0),
        COALESCE(`length_property_line_to_meter_ft`, 0),
        COALESCE(`length_property_line_to_meter_in`, 0), COALESCE(`size_of_main`, ''),
        COALESCE(`type_of_main`, ''), COALESCE(`depth_of_main`, ''), COALESCE(`tested_with`, ''),
        COALESCE(`tested_to`, ''), COALESCE(`psig_for_minutes`, ''),
        COALESCE(`installed_by_contractor`, ''), COALESCE(`foreman`, ''), COALESCE(`remark`, ''),
        COALESCE(`PREMISE_NO`, ''), sc_redata_flag(`f_stub`), sc_redata_flag(`f_inserted`),
        sc_redata_flag(`f_retired`), sc_redata_flag(`f_leak`), sc_redata_flag(`f_split`),
        COALESCE(`pipe_condition`, ''), COALESCE(`lenmtrtomain`, 0), COALESCE(`sceginspect`, ''),
        COALESCE(`nature_of_work`, ''), COALESCE(`kind_of_joint`, ''), COALESCE(`split_sleeve`, ''),
        COALESCE(`loc_of_cock`, ''), COALESCE(`kind_of_box`, ''), COALESCE(`type_coating`, ''),
        sc_to_date(`DATE_ABANDON`), COALESCE(`reason_of_abandon`, ''), sc_redata_flag(`f_noblow`),
        sc_redata_flag(`f_gassource`), sc_redata_flag(`f_tappingtee`),
        sc_redata_flag(`f_linesealed`), sc_redata_flag(`f_defcoatcor`),
        sc_redata_flag(`f_multimeter`), sc_redata_flag(`f_serstop`), sc_redata_flag(`f_cathodpro`),
        sc_redata_flag(`f_tee`), sc_redata_flag(`f_taptee`), sc_redata_flag(`f_galvanized`),
        COALESCE(`tap_t_size`, ''), COALESCE(`tap_t_inlet`, ''), COALESCE(`tap_t_outlet`, ''),
        sc_redata_flag(`f_insulated`), sc_redata_flag(`f_anoderiser`),
        COALESCE(`otheranode_lbs`, ''), COALESCE(`connection_data`, ''),
        COALESCE(`misc_card_type`, ''), sc_redata_flag(`f_relocate`), sc_redata_flag(`f_replace`),
        COALESCE(`STREET_LOCATION_1_CD`, ''), COALESCE(`STREET_LOCATION_2_CD`, ''),
        NOW(), NOW());
END //

-- UPDATE: rewrites the second keying, as SUBMIT stores it
DROP PROCEDURE IF EXISTS Update_ReData //
CREATE PROCEDURE Update_ReData(
    IN `file_id` VARCHAR(20), IN `file_name` VARCHAR(500), IN `file_type` VARCHAR(200),
    IN `add_streetno` VARCHAR(200), IN `add_prefix` VARCHAR(200), IN `add_prefix_2` VARCHAR(200),
    IN `add_streetname` VARCHAR(200), IN `add_suffix` VARCHAR(200),
    IN `street_suffix_cd` VARCHAR(200), IN `name` VARCHAR(200), IN `date_installed` VARCHAR(200),
    IN `city` VARCHAR(200), IN `subdivision` VARCHAR(200), IN `service_wo_no` VARCHAR(200),
    IN `pipe_size` VARCHAR(200), IN `pipe_type` VARCHAR(200), IN `pressure` VARCHAR(200),
    IN `size_of_tap` VARCHAR(200), IN `length_main_to_curb_valve_ft` INT,
    IN `length_main_to_curb_valve_in` INT, IN `length_curb_valve_to_property_line_ft` INT,
    IN `length_curb_valve_to_property_line_in` INT, IN `length_main_to_property_line_ft` INT,
    IN `length_main_to_property_line_in` INT, IN `length_property_line_to_meter_ft` INT,
    IN `length_property_line_to_meter_in` INT, IN `size_of_main` VARCHAR(200),
    IN `type_of_main` VARCHAR(200), IN `depth_of_main` VARCHAR(200), IN `tested_with` VARCHAR(200),
    IN `tested_to` VARCHAR(200), IN `psig_for_minutes` VARCHAR(200),
    IN `installed_by_contractor` VARCHAR(200), IN `foreman` VARCHAR(200), IN `remark` VARCHAR(1000),
    IN `PREMISE_NO` VARCHAR(200), IN `f_stub` VARCHAR(200), IN `f_inserted` VARCHAR(200),
    IN `f_retired` VARCHAR(200), IN `f_leak` VARCHAR(200), IN `f_split` VARCHAR(200),
    IN `pipe_condition` VARCHAR(200), IN `lenmtrtomain` INT, IN `sceginspect` VARCHAR(200),
    IN `nature_of_work` VARCHAR(200), IN `kind_of_joint` VARCHAR(200),
    IN `split_sleeve` VARCHAR(200), IN `loc_of_cock` VARCHAR(200), IN `kind_of_box` VARCHAR(200),
    IN `type_coating` VARCHAR(200), IN `DATE_ABANDON` VARCHAR(200),
    IN `reason_of_abandon` VARCHAR(200), IN `f_noblow` VARCHAR(200), IN `f_gassource` VARCHAR(200),
    IN `f_tappingtee` VARCHAR(200), IN `f_linesealed` VARCHAR(200), IN `f_defcoatcor` VARCHAR(200),
    IN `f_multimeter` VARCHAR(200), IN `f_serstop` VARCHAR(200), IN `f_cathodpro` VARCHAR(200),
    IN `f_tee` VARCHAR(200), IN `f_taptee` VARCHAR(200), IN `f_galvanized` VARCHAR(200),
    IN `tap_t_size` VARCHAR(200), IN `tap_t_inlet` VARCHAR(200), IN `tap_t_outlet` VARCHAR(200),
    IN `f_insulated` VARCHAR(200), IN `f_anoderiser` VARCHAR(200), IN `otheranode_lbs` VARCHAR(200),
    IN `connection_data` VARCHAR(200), IN `misc_card_type` VARCHAR(200),
    IN `f_relocate` VARCHAR(200), IN `f_replace` VARCHAR(200),
    IN `STREET_LOCATION_1_CD` VARCHAR(200), IN `STREET_LOCATION_2_CD` VARCHAR(200))
BEGIN
    CALL AddReNew_Data(`file_id`, `file_name`, `file_type`, `add_streetno`, `add_prefix`,
        `add_prefix_2`, `add_streetname`, `add_suffix`, `street_suffix_cd`, `name`,
        `date_installed`, `city`, `subdivision`, `service_wo_no`, `pipe_size`, `pipe_type`,
        `pressure`, `size_of_tap`, `length_main_to_curb_valve_ft`, `length_main_to_curb_valve_in`,
        `length_curb_valve_to_property_line_ft`, `length_curb_valve_to_property_line_in`,
        `length_main_to_property_line_ft`, `length_main_to_property_line_in`,
        `length_property_line_to_meter_ft`, `length_property_line_to_meter_in`, `size_of_main`,
        `type_of_main`, `depth_of_main`, `tested_with`, `tested_to`, `psig_for_minutes`,
        `installed_by_contractor`, `foreman`, `remark`, `PREMISE_NO`, `f_stub`, `f_inserted`,
        `f_retired`, `f_leak`, `f_split`, `pipe_condition`, `lenmtrtomain`, `sceginspect`,
        `nature_of_work`, `kind_of_joint`, `split_sleeve`, `loc_of_cock`, `kind_of_box`,
        `type_coating`, `DATE_ABANDON`, `reason_of_abandon`, `f_noblow`, `f_gassource`,
        `f_tappingtee`, `f_linesealed`, `f_defcoatcor`, `f_multimeter`, `f_serstop`, `f_cathodpro`,
        `f_tee`, `f_taptee`, `f_galvanized`, `tap_t_size`, `tap_t_inlet`, `tap_t_outlet`,
        `f_insulated`, `f_anoderiser`, `otheranode_lbs`, `connection_data`, `misc_card_type`,
        `f_relocate`, `f_replace`, `STREET_LOCATION_1_CD`, `STREET_LOCATION_2_CD`);
END //

-- row 0: the first keying (service_data), row 1: the second (service_redata), same columns
DROP PROCEDURE IF EXISTS SO_Getunmatcheddata //
CREATE PROCEDURE SO_Getunmatcheddata(IN fileid VARCHAR(20))
BEGIN
    SELECT t.* FROM (
    SELECT 0 AS keying,
           d.file_id, d.file_name, d.file_type, d.add_streetno, d.add_prefix, d.add_prefix_2,
           d.add_streetname, d.add_suffix, d.street_suffix_cd, d.name, d.date_installed, d.city,
           d.subdivision, d.service_wo_no, d.pipe_size, d.pipe_type, d.pressure, d.size_of_tap,
           d.length_main_to_curb_valve_ft, d.length_main_to_curb_valve_in,
           d.length_curb_valve_to_property_line_ft, d.length_curb_valve_to_property_line_in,
           d.length_main_to_property_line_ft, d.length_main_to_property_line_in,
           d.length_property_line_to_meter_ft, d.length_property_line_to_meter_in, d.size_of_main,
           d.type_of_main, d.depth_of_main, d.tested_with, d.tested_to, d.psig_for_minutes,
           d.installed_by_contractor, d.foreman, d.remark, d.PREMISE_NO, d.f_stub, d.f_inserted,
           d.f_retired, d.f_leak, d.f_split, d.pipe_condition, d.lenmtrtomain, d.sceginspect,
           d.nature_of_work, d.kind_of_joint, d.split_sleeve, d.loc_of_cock, d.kind_of_box,
           d.type_coating, d.DATE_ABANDON, d.reason_of_abandon, d.f_noblow, d.f_gassource,
           d.f_tappingtee, d.f_linesealed, d.f_defcoatcor, d.f_multimeter, d.f_serstop,
           d.f_cathodpro, d.f_tee, d.f_taptee, d.f_galvanized, d.tap_t_size, d.tap_t_inlet,
           d.tap_t_outlet, d.f_insulated, d.f_anoderiser, d.otheranode_lbs, d.connection_data,
           d.misc_card_type, d.f_relocate, d.f_replace, d.STREET_LOCATION_1_CD,
           d.STREET_LOCATION_2_CD
      FROM service_data d
     WHERE d.file_id = sc_to_int(fileid)
    UNION ALL
    SELECT 1 AS keying,
           r.file_id, r.file_name, r.file_type, r.add_streetno, r.add_prefix, r.add_prefix_2,
           r.add_streetname, r.add_suffix, r.street_suffix_cd, r.name, r.date_installed, r.city,
           r.subdivision, r.service_wo_no, r.pipe_size, r.pipe_type, r.pressure, r.size_of_tap,
           r.length_main_to_curb_valve_ft, r.length_main_to_curb_valve_in,
           r.length_curb_valve_to_property_line_ft, r.length_curb_valve_to_property_line_in,
           r.length_main_to_property_line_ft, r.length_main_to_property_line_in,
           r.length_property_line_to_meter_ft, r.length_property_line_to_meter_in, r.size_of_main,
           r.type_of_main, r.depth_of_main, r.tested_with, r.tested_to, r.psig_for_minutes,
           r.installed_by_contractor, r.foreman, r.remark, r.PREMISE_NO, r.f_stub, r.f_inserted,
           r.f_retired, r.f_leak, r.f_split, r.pipe_condition, r.lenmtrtomain, r.sceginspect,
           r.nature_of_work, r.kind_of_joint, r.split_sleeve, r.loc_of_cock, r.kind_of_box,
           r.type_coating, r.DATE_ABANDON, r.reason_of_abandon, r.f_noblow, r.f_gassource,
           r.f_tappingtee, r.f_linesealed, r.f_defcoatcor, r.f_multimeter, r.f_serstop,
           r.f_cathodpro, r.f_tee, r.f_taptee, r.f_galvanized, r.tap_t_size, r.tap_t_inlet,
           r.tap_t_outlet, r.f_insulated, r.f_anoderiser, r.otheranode_lbs, r.connection_data,
           r.misc_card_type, r.f_relocate, r.f_replace, r.STREET_LOCATION_1_CD,
           r.STREET_LOCATION_2_CD
      FROM service_redata r
     WHERE r.file_id = sc_to_int(fileid)) t
     ORDER BY t.keying;
END //

-- one differing field of the second keying: its name and the second keying's value
DROP PROCEDURE IF EXISTS SO_InsertMismatchData //
CREATE PROCEDURE SO_InsertMismatchData(IN fileid INT, IN fieldname VARCHAR(100), IN `values` VARCHAR(1000))
BEGIN
    INSERT INTO mismatches (file_id, fieldname, field_values, created_date)
    VALUES (fileid, fieldname, `values`, NOW());
END //

-- the card has been re-keyed
DROP PROCEDURE IF EXISTS SO_FrmReDataentry_Updatefileidstatus //
CREATE PROCEDURE SO_FrmReDataentry_Updatefileidstatus(IN fileid VARCHAR(20))
BEGIN
    UPDATE files f
       SET f.reentry_done = 1,
           f.reentry_date = NOW()
     WHERE f.file_id = sc_to_int(fileid);
END //

DELIMITER ;
