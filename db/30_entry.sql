-- PRIRATEC_EntryTest, Get_premisePRIRATEC (and the quick view / frm_vwMsg file detail).

DELIMITER //

-- ---------------------------------------------------------------- helpers (not called by the client)

-- the one place that writes keyed data; AddNew_Data and Update_Data both call it (insert or update).
-- The 44 common values: NULL is stored as '' (VB sends Nothing for an empty Site_ID/Linen_Number).
-- The "Service Record-2" extras (GIS_ID, OperatingArea, LOC_Description, ContentType): NULL keeps
-- what is stored.  To extend for another screen: add columns to service_data, parameters here
-- and in the two callers, with the same NULL rule.
DROP PROCEDURE IF EXISTS sc_save_service_data //
CREATE PROCEDURE sc_save_service_data(
    IN p_file_id INT, IN p_file_name VARCHAR(500), IN p_file_type VARCHAR(50),
    IN p_add_streetno VARCHAR(50), IN p_add_prefix VARCHAR(50), IN p_add_prefix_2 VARCHAR(50),
    IN p_add_streetname VARCHAR(200), IN p_add_suffix VARCHAR(50), IN p_street_suffix_cd VARCHAR(50),
    IN p_STREET_LOCATION_1_CD VARCHAR(100), IN p_STREET_LOCATION_2_CD VARCHAR(100),
    IN p_city VARCHAR(100), IN p_County_Name VARCHAR(100), IN p_Township_Name VARCHAR(100),
    IN p_subdivision VARCHAR(200), IN p_PREMISE_NO VARCHAR(50), IN p_Site_ID VARCHAR(50),
    IN p_LOA VARCHAR(50), IN p_Linen_Number VARCHAR(100), IN p_Material_Type VARCHAR(100),
    IN p_Riser_Type VARCHAR(100), IN p_Grid_Code VARCHAR(100), IN p_TypeOfService VARCHAR(100),
    IN p_date_installed VARCHAR(50), IN p_Status VARCHAR(50), IN p_Regulator_install_Dt VARCHAR(50),
    IN p_DATE_ABANDON VARCHAR(50), IN p_remark VARCHAR(1000), IN p_RuralRoute VARCHAR(100),
    IN p_Development VARCHAR(200), IN p_ServiceSketch VARCHAR(100), IN p_TaxDistrict VARCHAR(100),
    IN p_ZipCode VARCHAR(20), IN p_EFV VARCHAR(50), IN p_STUB VARCHAR(50), IN p_PIPE_SIZE VARCHAR(50),
    IN p_PIPE_LENGTH VARCHAR(50), IN p_APARTMENT_NUMBER VARCHAR(50), IN p_BUILDING_NUMBER VARCHAR(50),
    IN p_SUITE VARCHAR(50), IN p_LOT_NUMBER VARCHAR(50), IN p_Comments VARCHAR(2000),
    IN p_MAIN_SIZE VARCHAR(50), IN p_MAIN_TYPE VARCHAR(50),
    IN p_GIS_ID VARCHAR(100), IN p_OperatingArea VARCHAR(100), IN p_LOC_Description VARCHAR(200),
    IN p_ContentType VARCHAR(100))
BEGIN
    IF p_file_id IS NULL OR p_file_id <= 0 THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'File ID is missing.';
    END IF;
    INSERT INTO service_data (file_id, file_name, file_type, add_streetno, add_prefix, add_prefix_2,
        add_streetname, add_suffix, street_suffix_cd, STREET_LOCATION_1_CD, STREET_LOCATION_2_CD,
        city, County_Name, Township_Name, subdivision, PREMISE_NO, Site_ID, LOA, Linen_Number,
        Material_Type, Riser_Type, Grid_Code, TypeOfService, date_installed, Status,
        Regulator_install_Dt, DATE_ABANDON, remark, RuralRoute, Development, ServiceSketch,
        TaxDistrict, ZipCode, EFV, STUB, PIPE_SIZE, PIPE_LENGTH, APARTMENT_NUMBER, BUILDING_NUMBER,
        SUITE, LOT_NUMBER, Comments, MAIN_SIZE, MAIN_TYPE, GIS_ID, OperatingArea, LOC_Description,
        ContentType, created_date, updated_date)
    VALUES (p_file_id, COALESCE(p_file_name, ''), COALESCE(p_file_type, ''), COALESCE(p_add_streetno, ''),
        COALESCE(p_add_prefix, ''), COALESCE(p_add_prefix_2, ''), COALESCE(p_add_streetname, ''),
        COALESCE(p_add_suffix, ''), COALESCE(p_street_suffix_cd, ''), COALESCE(p_STREET_LOCATION_1_CD, ''),
        COALESCE(p_STREET_LOCATION_2_CD, ''), COALESCE(p_city, ''), COALESCE(p_County_Name, ''),
        COALESCE(p_Township_Name, ''), COALESCE(p_subdivision, ''), COALESCE(p_PREMISE_NO, ''),
        COALESCE(p_Site_ID, ''), COALESCE(p_LOA, ''), COALESCE(p_Linen_Number, ''),
        COALESCE(p_Material_Type, ''), COALESCE(p_Riser_Type, ''), COALESCE(p_Grid_Code, ''),
        COALESCE(p_TypeOfService, ''), sc_to_date(p_date_installed), COALESCE(p_Status, ''),
        sc_to_date(p_Regulator_install_Dt), sc_to_date(p_DATE_ABANDON), COALESCE(p_remark, ''),
        COALESCE(p_RuralRoute, ''), COALESCE(p_Development, ''), COALESCE(p_ServiceSketch, ''),
        COALESCE(p_TaxDistrict, ''), COALESCE(p_ZipCode, ''), COALESCE(p_EFV, ''), COALESCE(p_STUB, ''),
        COALESCE(p_PIPE_SIZE, ''), COALESCE(p_PIPE_LENGTH, ''), COALESCE(p_APARTMENT_NUMBER, ''),
        COALESCE(p_BUILDING_NUMBER, ''), COALESCE(p_SUITE, ''), COALESCE(p_LOT_NUMBER, ''),
        COALESCE(p_Comments, ''), COALESCE(p_MAIN_SIZE, ''), COALESCE(p_MAIN_TYPE, ''),
        COALESCE(p_GIS_ID, ''), COALESCE(p_OperatingArea, ''), COALESCE(p_LOC_Description, ''),
        COALESCE(p_ContentType, ''), NOW(), NOW())
    ON DUPLICATE KEY UPDATE
        file_name = VALUES(file_name), file_type = VALUES(file_type),
        add_streetno = VALUES(add_streetno), add_prefix = VALUES(add_prefix),
        add_prefix_2 = VALUES(add_prefix_2), add_streetname = VALUES(add_streetname),
        add_suffix = VALUES(add_suffix), street_suffix_cd = VALUES(street_suffix_cd),
        STREET_LOCATION_1_CD = VALUES(STREET_LOCATION_1_CD), STREET_LOCATION_2_CD = VALUES(STREET_LOCATION_2_CD),
        city = VALUES(city), County_Name = VALUES(County_Name), Township_Name = VALUES(Township_Name),
        subdivision = VALUES(subdivision), PREMISE_NO = VALUES(PREMISE_NO), Site_ID = VALUES(Site_ID),
        LOA = VALUES(LOA), Linen_Number = VALUES(Linen_Number), Material_Type = VALUES(Material_Type),
        Riser_Type = VALUES(Riser_Type), Grid_Code = VALUES(Grid_Code), TypeOfService = VALUES(TypeOfService),
        date_installed = VALUES(date_installed), Status = VALUES(Status),
        Regulator_install_Dt = VALUES(Regulator_install_Dt), DATE_ABANDON = VALUES(DATE_ABANDON),
        remark = VALUES(remark), RuralRoute = VALUES(RuralRoute), Development = VALUES(Development),
        ServiceSketch = VALUES(ServiceSketch), TaxDistrict = VALUES(TaxDistrict), ZipCode = VALUES(ZipCode),
        EFV = VALUES(EFV), STUB = VALUES(STUB), PIPE_SIZE = VALUES(PIPE_SIZE), PIPE_LENGTH = VALUES(PIPE_LENGTH),
        APARTMENT_NUMBER = VALUES(APARTMENT_NUMBER), BUILDING_NUMBER = VALUES(BUILDING_NUMBER),
        SUITE = VALUES(SUITE), LOT_NUMBER = VALUES(LOT_NUMBER), Comments = VALUES(Comments),
        MAIN_SIZE = VALUES(MAIN_SIZE), MAIN_TYPE = VALUES(MAIN_TYPE),
        GIS_ID = IF(p_GIS_ID IS NULL, GIS_ID, VALUES(GIS_ID)),
        OperatingArea = IF(p_OperatingArea IS NULL, OperatingArea, VALUES(OperatingArea)),
        LOC_Description = IF(p_LOC_Description IS NULL, LOC_Description, VALUES(LOC_Description)),
        ContentType = IF(p_ContentType IS NULL, ContentType, VALUES(ContentType)),
        updated_date = NOW();
END //

-- ---------------------------------------------------------------- save

DROP PROCEDURE IF EXISTS AddNew_Data //
CREATE PROCEDURE AddNew_Data(
    IN file_id INT, IN file_name VARCHAR(500), IN file_type VARCHAR(50),
    IN add_streetno VARCHAR(50), IN add_prefix VARCHAR(50), IN add_prefix_2 VARCHAR(50),
    IN add_streetname VARCHAR(200), IN add_suffix VARCHAR(50), IN street_suffix_cd VARCHAR(50),
    IN STREET_LOCATION_1_CD VARCHAR(100), IN STREET_LOCATION_2_CD VARCHAR(100),
    IN city VARCHAR(100), IN County_Name VARCHAR(100), IN Township_Name VARCHAR(100),
    IN subdivision VARCHAR(200), IN PREMISE_NO VARCHAR(50), IN Site_ID VARCHAR(50),
    IN LOA VARCHAR(50), IN Linen_Number VARCHAR(100), IN Material_Type VARCHAR(100),
    IN Riser_Type VARCHAR(100), IN Grid_Code VARCHAR(100), IN TypeOfService VARCHAR(100),
    IN date_installed VARCHAR(50), IN Status VARCHAR(50), IN Regulator_install_Dt VARCHAR(50),
    IN DATE_ABANDON VARCHAR(50), IN remark VARCHAR(1000), IN RuralRoute VARCHAR(100),
    IN Development VARCHAR(200), IN ServiceSketch VARCHAR(100), IN TaxDistrict VARCHAR(100),
    IN ZipCode VARCHAR(20), IN EFV VARCHAR(50), IN STUB VARCHAR(50), IN PIPE_SIZE VARCHAR(50),
    IN PIPE_LENGTH VARCHAR(50), IN APARTMENT_NUMBER VARCHAR(50), IN BUILDING_NUMBER VARCHAR(50),
    IN SUITE VARCHAR(50), IN LOT_NUMBER VARCHAR(50), IN Comments VARCHAR(2000),
    IN MAIN_SIZE VARCHAR(50), IN MAIN_TYPE VARCHAR(50),
    IN GIS_ID VARCHAR(100), IN OperatingArea VARCHAR(100), IN LOC_Description VARCHAR(200),
    IN ContentType VARCHAR(100),
    -- the generic screen (frm_dataentry) sends these as well
    IN name VARCHAR(200), IN service_wo_no VARCHAR(200), IN pipe_type VARCHAR(200),
    IN pressure VARCHAR(200), IN size_of_tap VARCHAR(200), IN length_main_to_curb_valve_ft INT,
    IN length_main_to_curb_valve_in INT, IN length_curb_valve_to_property_line_ft INT,
    IN length_curb_valve_to_property_line_in INT, IN length_main_to_property_line_ft INT,
    IN length_main_to_property_line_in INT, IN length_property_line_to_meter_ft INT,
    IN length_property_line_to_meter_in INT, IN size_of_main VARCHAR(200),
    IN type_of_main VARCHAR(200), IN depth_of_main VARCHAR(200), IN tested_with VARCHAR(200),
    IN tested_to VARCHAR(200), IN psig_for_minutes VARCHAR(200),
    IN installed_by_contractor VARCHAR(200), IN foreman VARCHAR(200), IN f_stub TINYINT,
    IN f_inserted TINYINT, IN f_retired TINYINT, IN f_leak TINYINT, IN f_split TINYINT,
    IN pipe_condition VARCHAR(200), IN lenmtrtomain INT, IN sceginspect VARCHAR(200),
    IN nature_of_work VARCHAR(200), IN kind_of_joint VARCHAR(200), IN split_sleeve VARCHAR(200),
    IN loc_of_cock VARCHAR(200), IN kind_of_box VARCHAR(200), IN type_coating VARCHAR(200),
    IN reason_of_abandon VARCHAR(200), IN f_noblow TINYINT, IN f_gassource TINYINT,
    IN f_tappingtee TINYINT, IN f_linesealed TINYINT, IN f_defcoatcor TINYINT,
    IN f_multimeter VARCHAR(10), IN f_serstop TINYINT, IN f_cathodpro TINYINT, IN f_tee TINYINT,
    IN f_taptee TINYINT, IN f_galvanized TINYINT, IN tap_t_size VARCHAR(200),
    IN tap_t_inlet VARCHAR(200), IN tap_t_outlet VARCHAR(200), IN f_insulated TINYINT,
    IN f_anoderiser TINYINT, IN otheranode_lbs VARCHAR(200), IN connection_data VARCHAR(200),
    IN misc_card_type VARCHAR(200), IN f_relocate TINYINT, IN f_replace TINYINT,
    IN main_year_installed VARCHAR(200), IN a_ps_reading VARCHAR(200),
    IN total_anodes_1 VARCHAR(200), IN total_anodes_17 VARCHAR(200), IN lr VARCHAR(200),
    IN inches_wc VARCHAR(200), IN RetiredSize VARCHAR(200), IN UnitsRetired VARCHAR(200),
    IN LengthRetired VARCHAR(200), IN RetiredQty VARCHAR(200), IN `2LbSystem` TINYINT)
BEGIN
    CALL sc_save_service_data(file_id, file_name, file_type, add_streetno, add_prefix, add_prefix_2,
        add_streetname, add_suffix, street_suffix_cd, STREET_LOCATION_1_CD, STREET_LOCATION_2_CD,
        city, County_Name, Township_Name, subdivision, PREMISE_NO, Site_ID, LOA, Linen_Number,
        Material_Type, Riser_Type, Grid_Code, TypeOfService, date_installed, Status,
        Regulator_install_Dt, DATE_ABANDON, remark, RuralRoute, Development, ServiceSketch,
        TaxDistrict, ZipCode, EFV, STUB, PIPE_SIZE, PIPE_LENGTH, APARTMENT_NUMBER, BUILDING_NUMBER,
        SUITE, LOT_NUMBER, Comments, MAIN_SIZE, MAIN_TYPE, GIS_ID, OperatingArea, LOC_Description,
        ContentType);
    CALL sc_save_dataentry_data(
        file_id, name, service_wo_no, pipe_type, pressure, size_of_tap,
        length_main_to_curb_valve_ft, length_main_to_curb_valve_in,
        length_curb_valve_to_property_line_ft, length_curb_valve_to_property_line_in,
        length_main_to_property_line_ft, length_main_to_property_line_in,
        length_property_line_to_meter_ft, length_property_line_to_meter_in, size_of_main,
        type_of_main, depth_of_main, tested_with, tested_to, psig_for_minutes,
        installed_by_contractor, foreman, f_stub, f_inserted, f_retired, f_leak, f_split,
        pipe_condition, lenmtrtomain, sceginspect, nature_of_work, kind_of_joint, split_sleeve,
        loc_of_cock, kind_of_box, type_coating, reason_of_abandon, f_noblow, f_gassource,
        f_tappingtee, f_linesealed, f_defcoatcor, f_multimeter, f_serstop, f_cathodpro, f_tee,
        f_taptee, f_galvanized, tap_t_size, tap_t_inlet, tap_t_outlet, f_insulated, f_anoderiser,
        otheranode_lbs, connection_data, misc_card_type, f_relocate, f_replace, main_year_installed,
        a_ps_reading, total_anodes_1, total_anodes_17, lr, inches_wc, RetiredSize, UnitsRetired,
        LengthRetired, RetiredQty, `2LbSystem`);
END //

DROP PROCEDURE IF EXISTS Update_Data //
CREATE PROCEDURE Update_Data(
    IN file_id INT, IN file_name VARCHAR(500), IN file_type VARCHAR(50),
    IN add_streetno VARCHAR(50), IN add_prefix VARCHAR(50), IN add_prefix_2 VARCHAR(50),
    IN add_streetname VARCHAR(200), IN add_suffix VARCHAR(50), IN street_suffix_cd VARCHAR(50),
    IN STREET_LOCATION_1_CD VARCHAR(100), IN STREET_LOCATION_2_CD VARCHAR(100),
    IN city VARCHAR(100), IN County_Name VARCHAR(100), IN Township_Name VARCHAR(100),
    IN subdivision VARCHAR(200), IN PREMISE_NO VARCHAR(50), IN Site_ID VARCHAR(50),
    IN LOA VARCHAR(50), IN Linen_Number VARCHAR(100), IN Material_Type VARCHAR(100),
    IN Riser_Type VARCHAR(100), IN Grid_Code VARCHAR(100), IN TypeOfService VARCHAR(100),
    IN date_installed VARCHAR(50), IN Status VARCHAR(50), IN Regulator_install_Dt VARCHAR(50),
    IN DATE_ABANDON VARCHAR(50), IN remark VARCHAR(1000), IN RuralRoute VARCHAR(100),
    IN Development VARCHAR(200), IN ServiceSketch VARCHAR(100), IN TaxDistrict VARCHAR(100),
    IN ZipCode VARCHAR(20), IN EFV VARCHAR(50), IN STUB VARCHAR(50), IN PIPE_SIZE VARCHAR(50),
    IN PIPE_LENGTH VARCHAR(50), IN APARTMENT_NUMBER VARCHAR(50), IN BUILDING_NUMBER VARCHAR(50),
    IN SUITE VARCHAR(50), IN LOT_NUMBER VARCHAR(50), IN Comments VARCHAR(2000),
    IN MAIN_SIZE VARCHAR(50), IN MAIN_TYPE VARCHAR(50),
    IN GIS_ID VARCHAR(100), IN OperatingArea VARCHAR(100), IN LOC_Description VARCHAR(200),
    IN ContentType VARCHAR(100),
    -- the generic screen (frm_dataentry) sends these as well
    IN name VARCHAR(200), IN service_wo_no VARCHAR(200), IN pipe_type VARCHAR(200),
    IN pressure VARCHAR(200), IN size_of_tap VARCHAR(200), IN length_main_to_curb_valve_ft INT,
    IN length_main_to_curb_valve_in INT, IN length_curb_valve_to_property_line_ft INT,
    IN length_curb_valve_to_property_line_in INT, IN length_main_to_property_line_ft INT,
    IN length_main_to_property_line_in INT, IN length_property_line_to_meter_ft INT,
    IN length_property_line_to_meter_in INT, IN size_of_main VARCHAR(200),
    IN type_of_main VARCHAR(200), IN depth_of_main VARCHAR(200), IN tested_with VARCHAR(200),
    IN tested_to VARCHAR(200), IN psig_for_minutes VARCHAR(200),
    IN installed_by_contractor VARCHAR(200), IN foreman VARCHAR(200), IN f_stub TINYINT,
    IN f_inserted TINYINT, IN f_retired TINYINT, IN f_leak TINYINT, IN f_split TINYINT,
    IN pipe_condition VARCHAR(200), IN lenmtrtomain INT, IN sceginspect VARCHAR(200),
    IN nature_of_work VARCHAR(200), IN kind_of_joint VARCHAR(200), IN split_sleeve VARCHAR(200),
    IN loc_of_cock VARCHAR(200), IN kind_of_box VARCHAR(200), IN type_coating VARCHAR(200),
    IN reason_of_abandon VARCHAR(200), IN f_noblow TINYINT, IN f_gassource TINYINT,
    IN f_tappingtee TINYINT, IN f_linesealed TINYINT, IN f_defcoatcor TINYINT,
    IN f_multimeter VARCHAR(10), IN f_serstop TINYINT, IN f_cathodpro TINYINT, IN f_tee TINYINT,
    IN f_taptee TINYINT, IN f_galvanized TINYINT, IN tap_t_size VARCHAR(200),
    IN tap_t_inlet VARCHAR(200), IN tap_t_outlet VARCHAR(200), IN f_insulated TINYINT,
    IN f_anoderiser TINYINT, IN otheranode_lbs VARCHAR(200), IN connection_data VARCHAR(200),
    IN misc_card_type VARCHAR(200), IN f_relocate TINYINT, IN f_replace TINYINT,
    IN main_year_installed VARCHAR(200), IN a_ps_reading VARCHAR(200),
    IN total_anodes_1 VARCHAR(200), IN total_anodes_17 VARCHAR(200), IN lr VARCHAR(200),
    IN inches_wc VARCHAR(200), IN RetiredSize VARCHAR(200), IN UnitsRetired VARCHAR(200),
    IN LengthRetired VARCHAR(200), IN RetiredQty VARCHAR(200), IN `2LbSystem` TINYINT)
BEGIN
    -- saving is the same for a new card and a keyed one
    CALL AddNew_Data(file_id, file_name, file_type, add_streetno, add_prefix, add_prefix_2,
        add_streetname, add_suffix, street_suffix_cd, STREET_LOCATION_1_CD, STREET_LOCATION_2_CD,
        city, County_Name, Township_Name, subdivision, PREMISE_NO, Site_ID, LOA, Linen_Number,
        Material_Type, Riser_Type, Grid_Code, TypeOfService, date_installed, Status,
        Regulator_install_Dt, DATE_ABANDON, remark, RuralRoute, Development, ServiceSketch,
        TaxDistrict, ZipCode, EFV, STUB, PIPE_SIZE, PIPE_LENGTH, APARTMENT_NUMBER, BUILDING_NUMBER,
        SUITE, LOT_NUMBER, Comments, MAIN_SIZE, MAIN_TYPE, GIS_ID, OperatingArea, LOC_Description,
        ContentType, name, service_wo_no, pipe_type, pressure, size_of_tap,
        length_main_to_curb_valve_ft, length_main_to_curb_valve_in,
        length_curb_valve_to_property_line_ft, length_curb_valve_to_property_line_in,
        length_main_to_property_line_ft, length_main_to_property_line_in,
        length_property_line_to_meter_ft, length_property_line_to_meter_in, size_of_main,
        type_of_main, depth_of_main, tested_with, tested_to, psig_for_minutes,
        installed_by_contractor, foreman, f_stub, f_inserted, f_retired, f_leak, f_split,
        pipe_condition, lenmtrtomain, sceginspect, nature_of_work, kind_of_joint, split_sleeve,
        loc_of_cock, kind_of_box, type_coating, reason_of_abandon, f_noblow, f_gassource,
        f_tappingtee, f_linesealed, f_defcoatcor, f_multimeter, f_serstop, f_cathodpro, f_tee,
        f_taptee, f_galvanized, tap_t_size, tap_t_inlet, tap_t_outlet, f_insulated, f_anoderiser,
        otheranode_lbs, connection_data, misc_card_type, f_relocate, f_replace,
        main_year_installed, a_ps_reading, total_anodes_1, total_anodes_17, lr, inches_wc,
        RetiredSize, UnitsRetired, LengthRetired, RetiredQty, `2LbSystem`);
END //

-- @var 'SUBMIT' (first save) / 'UPDATE': marks the card keyed (processed = 1)
DROP PROCEDURE IF EXISTS SO_FrmDataentry_Updatefileidstatus //
CREATE PROCEDURE SO_FrmDataentry_Updatefileidstatus(IN `var` VARCHAR(20), IN entryby VARCHAR(20),
                                                    IN fileid VARCHAR(20), IN assignedto VARCHAR(20))
BEGIN
    DECLARE v_file INT;
    DECLARE v_user INT;
    SET v_file = sc_to_int(fileid);
    SET v_user = sc_to_int(entryby);
    IF UPPER(TRIM(COALESCE(`var`, ''))) = 'UPDATE' THEN
        UPDATE files f
           SET f.processed = 1,
               f.fstatus = IF(f.passed = 1, f.fstatus, 'UPDATED'),
               f.update_by = v_user,
               f.update_date = NOW(),
               f.entry_by = COALESCE(f.entry_by, v_user),
               f.entry_date = COALESCE(f.entry_date, NOW())
         WHERE f.file_id = v_file;
    ELSE
        UPDATE files f
           SET f.processed = 1,
               f.fstatus = IF(f.passed = 1, f.fstatus, 'SUBMITTED'),
               f.entry_by = v_user,
               f.entry_date = NOW()
         WHERE f.file_id = v_file;
    END IF;
END //

-- column 0 non-empty = the card's data has been handed to the client: locked
DROP PROCEDURE IF EXISTS Get_submitted_flag //
CREATE PROCEDURE Get_submitted_flag(IN file_id INT)
BEGIN
    SELECT f.SUBMITTED_FLAG, f.submitted_date
      FROM files f
     WHERE f.file_id = file_id;
END //

-- UPDATE in "Prod - I": compares the critical fields with the row stored for the card.
-- One row: (file_id, mismatch) where mismatch is a comma list of the differing fields, '' if none
-- (also '' when nothing is stored yet).  Comparison trims, treats NULL as '' and ignores case.
DROP PROCEDURE IF EXISTS Check_Mismatch_Data //
CREATE PROCEDURE Check_Mismatch_Data(
    IN file_id INT, IN file_type VARCHAR(50), IN add_streetno VARCHAR(50), IN add_prefix VARCHAR(50),
    IN add_prefix_2 VARCHAR(50), IN add_streetname VARCHAR(200), IN add_suffix VARCHAR(50),
    IN street_suffix_cd VARCHAR(50), IN APT VARCHAR(50), IN BLVD VARCHAR(50), IN SUITE VARCHAR(50),
    IN LOT VARCHAR(50), IN city VARCHAR(100), IN County_Name VARCHAR(100), IN Township_Name VARCHAR(100),
    IN Material_Type VARCHAR(100), IN TypeOfService VARCHAR(100), IN PREMISE_NO VARCHAR(50),
    IN ZipCode VARCHAR(20), IN OperatingArea VARCHAR(100), IN RuralRoute VARCHAR(100),
    IN ServiceSketch VARCHAR(100), IN TaxDistrict VARCHAR(100), IN MAIN_TYPE VARCHAR(50),
    IN PIPE_SIZE VARCHAR(50), IN MAIN_SIZE VARCHAR(50))
BEGIN
    SELECT file_id AS file_id,
           COALESCE((SELECT CONCAT_WS(',',
                IF(sc_eq(d.file_type, file_type), NULL, 'file_type'),
                IF(sc_eq(d.add_streetno, add_streetno), NULL, 'add_streetno'),
                IF(sc_eq(d.add_prefix, add_prefix), NULL, 'add_prefix'),
                IF(sc_eq(d.add_prefix_2, add_prefix_2), NULL, 'add_prefix_2'),
                IF(sc_eq(d.add_streetname, add_streetname), NULL, 'add_streetname'),
                IF(sc_eq(d.add_suffix, add_suffix), NULL, 'add_suffix'),
                IF(sc_eq(d.street_suffix_cd, street_suffix_cd), NULL, 'street_suffix_cd'),
                IF(sc_eq(d.APARTMENT_NUMBER, APT), NULL, 'APARTMENT_NUMBER'),
                IF(sc_eq(d.BUILDING_NUMBER, BLVD), NULL, 'BUILDING_NUMBER'),
                IF(sc_eq(d.SUITE, SUITE), NULL, 'SUITE'),
                IF(sc_eq(d.LOT_NUMBER, LOT), NULL, 'LOT_NUMBER'),
                IF(sc_eq(d.city, city), NULL, 'city'),
                IF(sc_eq(d.County_Name, County_Name), NULL, 'County_Name'),
                IF(sc_eq(d.Township_Name, Township_Name), NULL, 'Township_Name'),
                IF(sc_eq(d.Material_Type, Material_Type), NULL, 'Material_Type'),
                IF(sc_eq(d.TypeOfService, TypeOfService), NULL, 'TypeOfService'),
                IF(sc_eq(d.PREMISE_NO, PREMISE_NO), NULL, 'PREMISE_NO'),
                IF(sc_eq(d.ZipCode, ZipCode), NULL, 'ZipCode'),
                IF(sc_eq(d.OperatingArea, OperatingArea), NULL, 'OperatingArea'),
                IF(sc_eq(d.RuralRoute, RuralRoute), NULL, 'RuralRoute'),
                IF(sc_eq(d.ServiceSketch, ServiceSketch), NULL, 'ServiceSketch'),
                IF(sc_eq(d.TaxDistrict, TaxDistrict), NULL, 'TaxDistrict'),
                IF(sc_eq(d.MAIN_TYPE, MAIN_TYPE), NULL, 'MAIN_TYPE'),
                IF(sc_eq(d.PIPE_SIZE, PIPE_SIZE), NULL, 'PIPE_SIZE'),
                IF(sc_eq(d.MAIN_SIZE, MAIN_SIZE), NULL, 'MAIN_SIZE'))
              FROM service_data d
             WHERE d.file_id = file_id), '') AS mismatch;
END //

-- Pass to Supervisor: the card leaves the operator's queue with the remark
DROP PROCEDURE IF EXISTS SO_FrmDataentry_Pass //
CREATE PROCEDURE SO_FrmDataentry_Pass(IN dataentryby VARCHAR(20), IN passedby VARCHAR(20),
                                      IN remark VARCHAR(1000), IN fileid VARCHAR(20))
BEGIN
    DECLARE v_file INT;
    DECLARE v_by INT;
    DECLARE v_remark VARCHAR(1000);
    SET v_file = sc_to_int(fileid);
    SET v_by = sc_to_int(passedby);
    SET v_remark = TRIM(COALESCE(remark, ''));
    UPDATE files f
       SET f.passed = 1,
           f.processed = 1,
           f.fstatus = 'PASSED',
           f.passed_by = v_by,
           f.passed_date = NOW(),
           f.entry_by = COALESCE(f.entry_by, sc_to_int(dataentryby)),
           f.entry_date = COALESCE(f.entry_date, NOW()),
           f.remark = v_remark,
           f.last_remark = v_remark
     WHERE f.file_id = v_file;
    IF ROW_COUNT() > 0 THEN
        INSERT INTO service_card_remarks (file_id, remark_type, remark, remark_by, remark_date)
        VALUES (v_file, 'PASS', v_remark, v_by, NOW());
    END IF;
END //

-- ---------------------------------------------------------------- loading / navigation

-- lowest card assigned to the user that is not keyed yet (0 = none)
DROP PROCEDURE IF EXISTS SO_FrmDataentryMinfile_Notprocessed //
CREATE PROCEDURE SO_FrmDataentryMinfile_Notprocessed(IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.processed = 0
       AND f.passed = 0;
END //

-- lowest keyed card of the user (0 = none)
DROP PROCEDURE IF EXISTS SO_FrmDataentryMinfile_Processed //
CREATE PROCEDURE SO_FrmDataentryMinfile_Processed(IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.processed = 1;
END //

-- header of a card: 0 file_id, 1 file_desc (S3 key), fstatus, last_remark.
-- Only a card assigned to @assignedto (NULL/0 = any user).
DROP PROCEDURE IF EXISTS SO_FrmDataentry_getfiledetails //
CREATE PROCEDURE SO_FrmDataentry_getfiledetails(IN imglocation VARCHAR(500), IN fileid INT, IN assignedto INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc, f.fstatus, COALESCE(f.last_remark, '') AS last_remark,
           f.assigned_to, f.processed, f.qa_user
      FROM files f
     WHERE f.file_id = fileid
       AND (assignedto IS NULL OR assignedto = 0 OR f.assigned_to = assignedto);
END //

DROP PROCEDURE IF EXISTS SO_FrmDataentry_NextFileid //
CREATE PROCEDURE SO_FrmDataentry_NextFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.file_id > COALESCE(fileid, 0);
END //

DROP PROCEDURE IF EXISTS SO_FrmDataentry_PrevFileid //
CREATE PROCEDURE SO_FrmDataentry_PrevFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto
       AND f.file_id < COALESCE(fileid, 0);
END //

DROP PROCEDURE IF EXISTS SO_FrmDataentry_FirstFileid //
CREATE PROCEDURE SO_FrmDataentry_FirstFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MIN(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto;
END //

DROP PROCEDURE IF EXISTS SO_FrmDataentry_LastFileid //
CREATE PROCEDURE SO_FrmDataentry_LastFileid(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT COALESCE(MAX(f.file_id), 0) AS file_id
      FROM files f
     WHERE f.assigned_to = assignedto;
END //

-- keyed data of a card, no row when nothing is stored.  The generic screen (frm_dataentry) reads
-- the first 86 columns by position: 0 file_id, 1 file_name, 2 file_type, 3-8 address, 9 name,
-- 10 date_installed, 11 city, 12 subdivision, ... in the order of its save parameters, except
-- that it reads the 2 lb flag at 80 and inches WC at 85.  The PRIRATEC screens read by name.
DROP PROCEDURE IF EXISTS SO_FrmDataentry_getfiledata //
CREATE PROCEDURE SO_FrmDataentry_getfiledata(IN fileid INT)
BEGIN
    SELECT
           d.file_id, d.file_name, d.file_type, d.add_streetno, d.add_prefix, d.add_prefix_2,
           d.add_streetname, d.add_suffix, d.street_suffix_cd, d.name, d.date_installed, d.city,
           d.subdivision, d.service_wo_no, d.PIPE_SIZE, d.pipe_type, d.pressure, d.size_of_tap,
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
           d.STREET_LOCATION_2_CD, d.main_year_installed, d.a_ps_reading, d.total_anodes_1,
           d.total_anodes_17, d.lr, d.f_2LbSystem AS `2LbSystem`, d.RetiredSize, d.UnitsRetired,
           d.LengthRetired, d.RetiredQty, d.inches_wc,
           -- the PRIRATEC screen reads these by name
           d.County_Name, d.Township_Name, d.Site_ID, d.LOA, d.Linen_Number, d.Material_Type,
           d.Riser_Type, d.Grid_Code, d.TypeOfService, d.Status, d.Regulator_install_Dt,
           d.RuralRoute, d.Development, d.ServiceSketch, d.TaxDistrict, d.ZipCode, d.EFV, d.STUB,
           d.PIPE_LENGTH, d.APARTMENT_NUMBER, d.BUILDING_NUMBER, d.SUITE, d.LOT_NUMBER, d.Comments,
           d.MAIN_SIZE, d.MAIN_TYPE, d.GIS_ID, d.OperatingArea, d.LOC_Description, d.ContentType,
           COALESCE(f.last_remark, '') AS last_remark
      FROM service_data d
      LEFT JOIN files f ON f.file_id = d.file_id
     WHERE d.file_id = fileid;
END //

-- REWIND / GET ADDRESS: the keyed data of @fileid (the caller passes the previous card's id)
DROP PROCEDURE IF EXISTS SO_FrmDataentryPRIRATEC_Rewind //
CREATE PROCEDURE SO_FrmDataentryPRIRATEC_Rewind(IN fileid INT)
BEGIN
    CALL SO_FrmDataentry_getfiledata(fileid);
END //

-- ---------------------------------------------------------------- duplicates

-- how many duplicate image records may be made of a card at once (no row = unknown card)
DROP PROCEDURE IF EXISTS get_max_duplicate_records_allowed //
CREATE PROCEDURE get_max_duplicate_records_allowed(IN file_id INT)
BEGIN
    SELECT f.max_duplicates AS max_records
      FROM files f
     WHERE f.file_id = file_id;
END //

-- makes @nos new cards with the same image, drawer and users as @file_id, not keyed
DROP PROCEDURE IF EXISTS AddDuplicateRecord //
CREATE PROCEDURE AddDuplicateRecord(IN file_id INT, IN nos INT)
BEGIN
    DECLARE i INT DEFAULT 0;
    DECLARE v_new INT;
    IF NOT EXISTS (SELECT 1 FROM files f WHERE f.file_id = file_id) THEN
        SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'File ID not found.';
    END IF;
    WHILE i < COALESCE(nos, 0) DO
        INSERT INTO files (file_name, drawer_id, parent_file_id, assigned_to, assigned_by, assigned_date,
                           qa_user, processed, fstatus, max_duplicates)
        SELECT f.file_name, f.drawer_id, f.file_id, f.assigned_to, f.assigned_by, NOW(),
               f.qa_user, 0, 'NEW', f.max_duplicates
          FROM files f
         WHERE f.file_id = file_id;
        SET v_new = LAST_INSERT_ID();
        INSERT INTO duplicate_records (file_id, new_file_id, created_date) VALUES (file_id, v_new, NOW());
        SET i = i + 1;
    END WHILE;
END //

-- ---------------------------------------------------------------- lookup lists (column t_values)

DROP PROCEDURE IF EXISTS sc_lookup //
CREATE PROCEDURE sc_lookup(IN p_list VARCHAR(50))
BEGIN
    SELECT l.t_values
      FROM lookup_values l
     WHERE l.list_name = p_list
     ORDER BY l.sort_order, l.t_values;
END //

DROP PROCEDURE IF EXISTS SO_FrmQaADDR_PREFIX_1 //
CREATE PROCEDURE SO_FrmQaADDR_PREFIX_1() BEGIN CALL sc_lookup('ADDR_PREFIX_1'); END //
DROP PROCEDURE IF EXISTS SO_FrmQaADDR_PREFIX_2 //
CREATE PROCEDURE SO_FrmQaADDR_PREFIX_2() BEGIN CALL sc_lookup('ADDR_PREFIX_2'); END //
DROP PROCEDURE IF EXISTS SO_FrmQaADDR_SUFFIX_CD //
CREATE PROCEDURE SO_FrmQaADDR_SUFFIX_CD() BEGIN CALL sc_lookup('ADDR_SUFFIX_CD'); END //
DROP PROCEDURE IF EXISTS SO_FrmQaSTREET_SUFFIX_CD //
CREATE PROCEDURE SO_FrmQaSTREET_SUFFIX_CD() BEGIN CALL sc_lookup('STREET_SUFFIX_CD'); END //

-- generic list by name: CITY, and the C# screen's PIPE SIZE, PIPE TYPE, TAP SIZE, ...
DROP PROCEDURE IF EXISTS SO_frmQaGetcombovalue //
CREATE PROCEDURE SO_frmQaGetcombovalue(IN stypes VARCHAR(50))
BEGIN
    CALL sc_lookup(TRIM(COALESCE(stypes, '')));
END //

DROP PROCEDURE IF EXISTS SO_FrmqafillComboServiceCardType //
CREATE PROCEDURE SO_FrmqafillComboServiceCardType() BEGIN CALL sc_lookup('ServiceCardType'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboCOUNTY //
CREATE PROCEDURE SO_FrmqafillComboCOUNTY() BEGIN CALL sc_lookup('COUNTY'); END //
-- fills the Township box (list TOWNSHIP; the city list is CITY)
DROP PROCEDURE IF EXISTS SO_FrmqafillComboTOWN_NM //
CREATE PROCEDURE SO_FrmqafillComboTOWN_NM() BEGIN CALL sc_lookup('TOWNSHIP'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboSUBDIVISION //
CREATE PROCEDURE SO_FrmqafillComboSUBDIVISION() BEGIN CALL sc_lookup('SUBDIVISION'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboLOA //
CREATE PROCEDURE SO_FrmqafillComboLOA()
BEGIN
    SELECT t.t_values FROM (
        SELECT l.t_values, l.sort_order FROM lookup_values l WHERE l.list_name = 'LOA'
        UNION
        SELECT c.LOA, 0 FROM loa_codes c) t
     GROUP BY t.t_values
     ORDER BY MIN(t.sort_order), t.t_values;
END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboMaterialType //
CREATE PROCEDURE SO_FrmqafillComboMaterialType() BEGIN CALL sc_lookup('MaterialType'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboRiserType //
CREATE PROCEDURE SO_FrmqafillComboRiserType() BEGIN CALL sc_lookup('RiserType'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboStatus //
CREATE PROCEDURE SO_FrmqafillComboStatus() BEGIN CALL sc_lookup('Status'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboPipeSize //
CREATE PROCEDURE SO_FrmqafillComboPipeSize() BEGIN CALL sc_lookup('PipeSize'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboEFV //
CREATE PROCEDURE SO_FrmqafillComboEFV() BEGIN CALL sc_lookup('EFV'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboSTUB //
CREATE PROCEDURE SO_FrmqafillComboSTUB() BEGIN CALL sc_lookup('STUB'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboSKETCH //
CREATE PROCEDURE SO_FrmqafillComboSKETCH() BEGIN CALL sc_lookup('SKETCH'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillCombomainSize //
CREATE PROCEDURE SO_FrmqafillCombomainSize() BEGIN CALL sc_lookup('mainSize'); END //
DROP PROCEDURE IF EXISTS SO_FrmqafillComboMainType //
CREATE PROCEDURE SO_FrmqafillComboMainType() BEGIN CALL sc_lookup('MainType'); END //

-- city list.  VB sends no parameter: every city (CITY list + premise towns).  The C# screen sends
-- an address: the towns of the premises at that address (blank parts are not filtered on).
DROP PROCEDURE IF EXISTS SO_FrmQagettownname //
CREATE PROCEDURE SO_FrmQagettownname(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50),
                                     IN ADDR_PREFIX_2 VARCHAR(50), IN STREET_NM VARCHAR(200),
                                     IN STREET_SUFFIX_CD VARCHAR(50), IN divison VARCHAR(100))
BEGIN
    IF sc_blank(HOUSE_NO) AND sc_blank(ADDR_PREFIX_1) AND sc_blank(ADDR_PREFIX_2)
       AND sc_blank(STREET_NM) AND sc_blank(STREET_SUFFIX_CD) THEN
        SELECT t.t_values FROM (
            SELECT l.t_values FROM lookup_values l WHERE l.list_name = 'CITY'
            UNION
            SELECT p.TOWN_NM FROM premises p WHERE NOT sc_blank(p.TOWN_NM)) t
         ORDER BY t.t_values;
    ELSE
        SELECT DISTINCT p.TOWN_NM AS t_values
          FROM premises p
         WHERE NOT sc_blank(p.TOWN_NM)
           AND (sc_blank(HOUSE_NO) OR sc_eq(p.HOUSE_NO, HOUSE_NO))
           AND (sc_blank(ADDR_PREFIX_1) OR sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1))
           AND (sc_blank(ADDR_PREFIX_2) OR sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2))
           AND (sc_blank(STREET_NM) OR sc_eq(p.STREET_NM, STREET_NM))
           AND (sc_blank(STREET_SUFFIX_CD) OR sc_eq(p.STREET_SUFFIX_CD, STREET_SUFFIX_CD))
         ORDER BY p.TOWN_NM;
    END IF;
END //

-- ---------------------------------------------------------------- address assist (premises)
-- Matching rule: house no., street name, prefixes, address suffix and street type must be equal
-- (NULL = '' = blank, trimmed, case-insensitive); unit fields (apartment, building, suite, lot)
-- and any part marked "blank = any" below only filter when given.  The division (@divison) and
-- the street location codes that the C# screens send are taken but not matched: premises hold
-- neither.

-- street names (column street_nm); blank parameters do not filter
DROP PROCEDURE IF EXISTS Fill_Streetname //
CREATE PROCEDURE Fill_Streetname(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50))
BEGIN
    SELECT DISTINCT p.STREET_NM AS street_nm
      FROM premises p
     WHERE NOT sc_blank(p.STREET_NM)
       AND (sc_blank(HOUSE_NO) OR sc_eq(p.HOUSE_NO, HOUSE_NO))
       AND (sc_blank(ADDR_PREFIX_1) OR sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1))
       AND (sc_blank(ADDR_PREFIX_2) OR sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2))
     ORDER BY p.STREET_NM;
END //

-- street type (column 0) of the street; blank parts other than the street name do not filter
DROP PROCEDURE IF EXISTS Fill_Streetprefix //
CREATE PROCEDURE Fill_Streetprefix(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50),
                                   IN STREET_NM VARCHAR(200), IN ADDR_SUFFIX_CD VARCHAR(50), IN divison VARCHAR(100))
BEGIN
    SELECT p.STREET_SUFFIX_CD, COUNT(*) AS cnt
      FROM premises p
     WHERE NOT sc_blank(STREET_NM)
       AND sc_eq(p.STREET_NM, STREET_NM)
       AND (sc_blank(HOUSE_NO) OR sc_eq(p.HOUSE_NO, HOUSE_NO))
       AND (sc_blank(ADDR_PREFIX_1) OR sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1))
       AND (sc_blank(ADDR_PREFIX_2) OR sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2))
       AND (sc_blank(ADDR_SUFFIX_CD) OR sc_eq(p.ADDR_SUFFIX_CD, ADDR_SUFFIX_CD))
     GROUP BY p.STREET_SUFFIX_CD
     ORDER BY COUNT(*) DESC, p.STREET_SUFFIX_CD
     LIMIT 1;
END //

-- premises at an address: 0 PREMISE_NO, 1 TOWN_NM (city)
DROP PROCEDURE IF EXISTS Get_premise_no //
CREATE PROCEDURE Get_premise_no(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50),
                                IN STREET_NM VARCHAR(200), IN STREET_SUFFIX_CD VARCHAR(50), IN ADDR_SUFFIX_CD VARCHAR(50),
                                IN APARTMENT_NUMBER VARCHAR(50), IN BUILDING_NUMBER VARCHAR(50),
                                IN SUITE VARCHAR(50), IN LOT_NO VARCHAR(50), IN divison VARCHAR(100))
BEGIN
    SELECT p.PREMISE_NO, p.TOWN_NM, p.SITE_ID
      FROM premises p
     WHERE NOT sc_blank(HOUSE_NO)
       AND sc_eq(p.HOUSE_NO, HOUSE_NO)
       AND sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1)
       AND sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2)
       AND sc_eq(p.STREET_NM, STREET_NM)
       AND sc_eq(p.STREET_SUFFIX_CD, STREET_SUFFIX_CD)
       AND sc_eq(p.ADDR_SUFFIX_CD, ADDR_SUFFIX_CD)
       AND (sc_blank(APARTMENT_NUMBER) OR sc_eq(p.APARTMENT_NUMBER, APARTMENT_NUMBER))
       AND (sc_blank(BUILDING_NUMBER) OR sc_eq(p.BUILDING_NUMBER, BUILDING_NUMBER))
       AND (sc_blank(SUITE) OR sc_eq(p.SUITE, SUITE))
       AND (sc_blank(LOT_NO) OR sc_eq(p.LOT_NO, LOT_NO))
     ORDER BY p.PREMISE_NO;
END //

-- the same with the city: every match (the caller counts them)
DROP PROCEDURE IF EXISTS Get_multiple_premise_no //
CREATE PROCEDURE Get_multiple_premise_no(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50),
                                         IN STREET_NM VARCHAR(200), IN TOWN_NM VARCHAR(100),
                                         IN STREET_SUFFIX_CD VARCHAR(50), IN ADDR_SUFFIX_CD VARCHAR(50),
                                         IN APARTMENT_NUMBER VARCHAR(50), IN BUILDING_NUMBER VARCHAR(50),
                                         IN SUITE VARCHAR(50), IN LOT_NO VARCHAR(50))
BEGIN
    SELECT p.PREMISE_NO, p.TOWN_NM, p.SITE_ID
      FROM premises p
     WHERE NOT sc_blank(HOUSE_NO)
       AND sc_eq(p.HOUSE_NO, HOUSE_NO)
       AND sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1)
       AND sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2)
       AND sc_eq(p.STREET_NM, STREET_NM)
       AND sc_eq(p.TOWN_NM, TOWN_NM)
       AND sc_eq(p.STREET_SUFFIX_CD, STREET_SUFFIX_CD)
       AND sc_eq(p.ADDR_SUFFIX_CD, ADDR_SUFFIX_CD)
       AND (sc_blank(APARTMENT_NUMBER) OR sc_eq(p.APARTMENT_NUMBER, APARTMENT_NUMBER))
       AND (sc_blank(BUILDING_NUMBER) OR sc_eq(p.BUILDING_NUMBER, BUILDING_NUMBER))
       AND (sc_blank(SUITE) OR sc_eq(p.SUITE, SUITE))
       AND (sc_blank(LOT_NO) OR sc_eq(p.LOT_NO, LOT_NO))
     ORDER BY p.PREMISE_NO;
END //

-- the premise no. (column 0) of the first match with the city; no row when none
DROP PROCEDURE IF EXISTS Get_premise_no_city //
CREATE PROCEDURE Get_premise_no_city(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50),
                                     IN STREET_NM VARCHAR(200), IN TOWN_NM VARCHAR(100),
                                     IN STREET_SUFFIX_CD VARCHAR(50), IN ADDR_SUFFIX_CD VARCHAR(50),
                                     IN APARTMENT_NUMBER VARCHAR(50), IN BUILDING_NUMBER VARCHAR(50),
                                     IN SUITE VARCHAR(50), IN LOT_NO VARCHAR(50), IN divison VARCHAR(100),
                                     IN STREET_LOCATION_1_CD VARCHAR(100), IN STREET_LOCATION_2_CD VARCHAR(100))
BEGIN
    SELECT p.PREMISE_NO, p.TOWN_NM, p.SITE_ID
      FROM premises p
     WHERE NOT sc_blank(HOUSE_NO)
       AND sc_eq(p.HOUSE_NO, HOUSE_NO)
       AND sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1)
       AND sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2)
       AND sc_eq(p.STREET_NM, STREET_NM)
       AND sc_eq(p.TOWN_NM, TOWN_NM)
       AND sc_eq(p.STREET_SUFFIX_CD, STREET_SUFFIX_CD)
       AND sc_eq(p.ADDR_SUFFIX_CD, ADDR_SUFFIX_CD)
       AND (sc_blank(APARTMENT_NUMBER) OR sc_eq(p.APARTMENT_NUMBER, APARTMENT_NUMBER))
       AND (sc_blank(BUILDING_NUMBER) OR sc_eq(p.BUILDING_NUMBER, BUILDING_NUMBER))
       AND (sc_blank(SUITE) OR sc_eq(p.SUITE, SUITE))
       AND (sc_blank(LOT_NO) OR sc_eq(p.LOT_NO, LOT_NO))
     ORDER BY p.PREMISE_NO
     LIMIT 1;
END //

-- premise details by site id (every matching premise)
DROP PROCEDURE IF EXISTS Fill_AddressDetails //
CREATE PROCEDURE Fill_AddressDetails(IN SITE_ID VARCHAR(50))
BEGIN
    SELECT p.PREMISE_NO, p.SITE_ID, p.HOUSE_NO, p.ADDR_PREFIX_1, p.ADDR_PREFIX_2, p.STREET_NM,
           p.ADDR_SUFFIX_CD, p.STREET_SUFFIX_CD, p.APARTMENT_NUMBER, p.BUILDING_NUMBER, p.SUITE,
           p.LOT_NO, p.TOWN_NM, p.County_name, p.TownshipName, p.RURAL_ROUTE_NUMBER, p.GRID_NUMBER,
           p.ZIP_CD, p.TAX_DISTRICT, p.DEVELOPMENT, p.LOCAL_OFFICE_NO,
           COALESCE(l.LOC_DESC, '') AS LOCAL_OFFICE
      FROM premises p
      LEFT JOIN loa_codes l ON l.LOA = p.LOCAL_OFFICE_NO
     WHERE NOT sc_blank(SITE_ID)
       AND sc_eq(p.SITE_ID, SITE_ID)
     ORDER BY p.PREMISE_NO;
END //

-- premise details by premise no.
DROP PROCEDURE IF EXISTS Fill_AddressDetails_PREMISE //
CREATE PROCEDURE Fill_AddressDetails_PREMISE(IN PREMISE_NO VARCHAR(50))
BEGIN
    SELECT p.PREMISE_NO, p.SITE_ID, p.HOUSE_NO, p.ADDR_PREFIX_1, p.ADDR_PREFIX_2, p.STREET_NM,
           p.ADDR_SUFFIX_CD, p.STREET_SUFFIX_CD, p.APARTMENT_NUMBER, p.BUILDING_NUMBER, p.SUITE,
           p.LOT_NO, p.TOWN_NM, p.County_name, p.TownshipName, p.RURAL_ROUTE_NUMBER, p.GRID_NUMBER,
           p.ZIP_CD, p.TAX_DISTRICT, p.DEVELOPMENT, p.LOCAL_OFFICE_NO,
           COALESCE(l.LOC_DESC, '') AS LOCAL_OFFICE
      FROM premises p
      LEFT JOIN loa_codes l ON l.LOA = p.LOCAL_OFFICE_NO
     WHERE NOT sc_blank(PREMISE_NO)
       AND sc_eq(p.PREMISE_NO, PREMISE_NO)
     ORDER BY p.id;
END //

DROP PROCEDURE IF EXISTS Get_LOA_Desc //
CREATE PROCEDURE Get_LOA_Desc(IN LOA VARCHAR(50))
BEGIN
    SELECT l.LOA, l.LOC_DESC
      FROM loa_codes l
     WHERE sc_eq(l.LOA, LOA);
END //

-- ---------------------------------------------------------------- Get Assetnum dialogs

-- list for one address part, a blank row first: ADDR_PREFIX_1, ADDR_PREFIX_2, ADDR_SUFFIX_CD,
-- STREET_SUFFIX_CD, TOWN_NM (= the lookup list of that name, CITY for TOWN_NM, plus the premise values)
DROP PROCEDURE IF EXISTS Fill_combo_clientapp //
CREATE PROCEDURE Fill_combo_clientapp(IN searchtext VARCHAR(50))
BEGIN
    DECLARE v_list VARCHAR(50);
    SET v_list = UPPER(TRIM(COALESCE(searchtext, '')));
    SELECT t.t_values FROM (
        SELECT '' AS t_values
        UNION
        SELECT l.t_values FROM lookup_values l
         WHERE (v_list <> 'TOWN_NM' AND l.list_name = v_list)
            OR (v_list = 'TOWN_NM' AND l.list_name = 'CITY')
        UNION
        SELECT CASE v_list
                 WHEN 'ADDR_PREFIX_1'    THEN p.ADDR_PREFIX_1
                 WHEN 'ADDR_PREFIX_2'    THEN p.ADDR_PREFIX_2
                 WHEN 'ADDR_SUFFIX_CD'   THEN p.ADDR_SUFFIX_CD
                 WHEN 'STREET_SUFFIX_CD' THEN p.STREET_SUFFIX_CD
                 WHEN 'TOWN_NM'          THEN p.TOWN_NM
               END
          FROM premises p) t
     WHERE t.t_values IS NOT NULL
     ORDER BY (t.t_values = '') DESC, t.t_values;
END //

-- streets of a city (column street_nm); blank city = every street
DROP PROCEDURE IF EXISTS get_streetname_city //
CREATE PROCEDURE get_streetname_city(IN city VARCHAR(100))
BEGIN
    SELECT DISTINCT p.STREET_NM AS street_nm
      FROM premises p
     WHERE NOT sc_blank(p.STREET_NM)
       AND (sc_blank(city) OR sc_eq(p.TOWN_NM, city))
     ORDER BY p.STREET_NM;
END //

-- search grid; the dialog reads the 23 columns BY POSITION, keep the order.
-- House no. required (equal); street name: starts with; other blank parts do not filter.
DROP PROCEDURE IF EXISTS Get_Add_Premise //
CREATE PROCEDURE Get_Add_Premise(IN HOUSE_NO VARCHAR(50), IN ADDR_PREFIX_1 VARCHAR(50), IN ADDR_PREFIX_2 VARCHAR(50),
                                 IN STREET_NM VARCHAR(200), IN STREET_SUFFIX_CD VARCHAR(50), IN TOWN_NM VARCHAR(100))
BEGIN
    SELECT p.PREMISE_NO,                                 -- 0
           p.TOWN_NM,                                    -- 1 city
           p.HOUSE_NO,                                   -- 2
           p.ADDR_PREFIX_1,                              -- 3
           p.ADDR_PREFIX_2,                              -- 4
           p.STREET_NM,                                  -- 5
           p.APARTMENT_NUMBER,                           -- 6
           p.BUILDING_NUMBER,                            -- 7
           p.SUITE,                                      -- 8
           p.LOT_NO,                                     -- 9
           p.ADDR_SUFFIX_CD,                             -- 10
           p.STREET_SUFFIX_CD,                           -- 11
           p.ZIP_CD,                                     -- 12
           p.County_name,                                -- 13
           p.TOWN_NM AS TOWN_NM_2,                       -- 14 (not used by the dialogs)
           p.RURAL_ROUTE_NUMBER,                         -- 15
           p.GRID_NUMBER,                                -- 16
           p.TAX_DISTRICT,                               -- 17
           p.DEVELOPMENT,                                -- 18
           p.LOCAL_OFFICE_NO,                            -- 19 LOA
           COALESCE(l.LOC_DESC, '') AS LOCAL_OFFICE,     -- 20 LOA description
           p.TownshipName,                               -- 21
           p.SITE_ID                                     -- 22
      FROM premises p
      LEFT JOIN loa_codes l ON l.LOA = p.LOCAL_OFFICE_NO
     WHERE NOT sc_blank(HOUSE_NO)
       AND sc_eq(p.HOUSE_NO, HOUSE_NO)
       AND (sc_blank(ADDR_PREFIX_1) OR sc_eq(p.ADDR_PREFIX_1, ADDR_PREFIX_1))
       AND (sc_blank(ADDR_PREFIX_2) OR sc_eq(p.ADDR_PREFIX_2, ADDR_PREFIX_2))
       AND (sc_blank(STREET_NM) OR p.STREET_NM LIKE CONCAT(TRIM(STREET_NM), '%'))
       AND (sc_blank(STREET_SUFFIX_CD) OR sc_eq(p.STREET_SUFFIX_CD, STREET_SUFFIX_CD))
       AND (sc_blank(TOWN_NM) OR sc_eq(p.TOWN_NM, TOWN_NM))
     ORDER BY p.STREET_NM, p.TOWN_NM, p.PREMISE_NO;
END //

-- ---------------------------------------------------------------- quick view / frm_vwMsg

-- 0 file_id, 1 file_desc (S3 key) of any card
DROP PROCEDURE IF EXISTS SO_QVgetfiledetail //
CREATE PROCEDURE SO_QVgetfiledetail(IN imglocation VARCHAR(500), IN fileid INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc, f.fstatus, COALESCE(f.last_remark, '') AS last_remark
      FROM files f
     WHERE f.file_id = fileid;
END //

DELIMITER ;
