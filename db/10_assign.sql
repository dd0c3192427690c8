-- frm_assign_PRIRATEC: assign a drawer's cards to an entry user and a QA user.

DELIMITER //

-- @Type 'DEP' (entry users) / 'QDEP' (QA users); NULL or '' = every active user
DROP PROCEDURE IF EXISTS SO_SelectUser_Assign //
CREATE PROCEDURE SO_SelectUser_Assign(IN `Type` VARCHAR(20))
BEGIN
    SELECT u.id, u.USER_NAME
      FROM users u
     WHERE u.active = 1
       AND (NULLIF(TRIM(`Type`), '') IS NULL OR u.user_type = TRIM(`Type`))
     ORDER BY u.USER_NAME, u.id;
END //

DROP PROCEDURE IF EXISTS GetOffices_Assign //
CREATE PROCEDURE GetOffices_Assign()
BEGIN
    SELECT o.ID, o.NAME AS `Name`
      FROM offices o
     ORDER BY o.NAME, o.ID;
END //

-- @OfficeId: -1 / 0 / NULL (nothing chosen yet) gives an empty list
DROP PROCEDURE IF EXISTS GetCabinets_Assign //
CREATE PROCEDURE GetCabinets_Assign(IN OfficeId INT)
BEGIN
    SELECT c.ID, c.NAME AS `Name`
      FROM cabinets c
     WHERE c.office_id = OfficeId
     ORDER BY c.NAME, c.ID;
END //

DROP PROCEDURE IF EXISTS GetDrawer_Assign //
CREATE PROCEDURE GetDrawer_Assign(IN OfficeId INT, IN Cabinetid INT)
BEGIN
    SELECT d.ID, d.NAME AS `Name`
      FROM drawers d
      JOIN cabinets c ON c.ID = d.cabinet_id
     WHERE d.cabinet_id = Cabinetid
       AND (OfficeId IS NULL OR OfficeId <= 0 OR c.office_id = OfficeId)
     ORDER BY d.NAME, d.ID;
END //

-- Every card of the drawer gets the entry user and the QA user.  A user left NULL/'' keeps
-- the card's current value.
DROP PROCEDURE IF EXISTS SO_UpdatetblParent_Assign //
CREATE PROCEDURE SO_UpdatetblParent_Assign(IN drawerid VARCHAR(20), IN UserProd VARCHAR(20), IN UserQA VARCHAR(20))
BEGIN
    DECLARE v_drawer INT;
    DECLARE v_prod INT;
    DECLARE v_qa INT;
    SET v_drawer = sc_to_int(drawerid);
    SET v_prod   = sc_to_int(UserProd);
    SET v_qa     = sc_to_int(UserQA);
    UPDATE files f
       SET f.assigned_to   = COALESCE(v_prod, f.assigned_to),
           f.qa_user       = COALESCE(v_qa, f.qa_user),
           f.assigned_date = NOW()
     WHERE f.drawer_id = v_drawer;
END //

DELIMITER ;
