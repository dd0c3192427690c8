-- frm_Reassign_PRIRATEC: move N cards of one drawer from one entry user to another.
-- Every list returns ID, NAME.  Parameters arrive as ComboBox.SelectedValue (int, or NULL when
-- nothing is selected); they are declared VARCHAR and converted here.

DELIMITER //

DROP PROCEDURE IF EXISTS SP_RA_SelectENV //
CREATE PROCEDURE SP_RA_SelectENV()
BEGIN
    SELECT e.ID, e.NAME
      FROM environments e
     ORDER BY e.ID;
END //

DROP PROCEDURE IF EXISTS SP_RA_SelectENVOff //
CREATE PROCEDURE SP_RA_SelectENVOff(IN env VARCHAR(50))
BEGIN
    SELECT o.ID, o.NAME
      FROM offices o
     WHERE o.env_id = sc_to_int(env)
     ORDER BY o.NAME, o.ID;
END //

-- entry users holding cards in that office
DROP PROCEDURE IF EXISTS SP_RA_SelectENVOff_users //
CREATE PROCEDURE SP_RA_SelectENVOff_users(IN env VARCHAR(50), IN off VARCHAR(50))
BEGIN
    SELECT u.id AS ID, u.USER_NAME AS NAME
      FROM users u
     WHERE EXISTS (SELECT 1
                     FROM files f
                     JOIN drawers d  ON d.ID = f.drawer_id
                     JOIN cabinets c ON c.ID = d.cabinet_id
                     JOIN offices o  ON o.ID = c.office_id
                    WHERE f.assigned_to = u.id
                      AND o.ID = sc_to_int(off)
                      AND (NULLIF(TRIM(env), '') IS NULL OR o.env_id = sc_to_int(env)))
     ORDER BY u.USER_NAME, u.id;
END //

-- cabinets of that office holding cards of that user
DROP PROCEDURE IF EXISTS SP_RA_SelectENVOff_CAB //
CREATE PROCEDURE SP_RA_SelectENVOff_CAB(IN env VARCHAR(50), IN off VARCHAR(50), IN assigned_to VARCHAR(50))
BEGIN
    SELECT c.ID, c.NAME
      FROM cabinets c
     WHERE c.office_id = sc_to_int(off)
       AND EXISTS (SELECT 1
                     FROM files f
                     JOIN drawers d ON d.ID = f.drawer_id
                    WHERE d.cabinet_id = c.ID
                      AND f.assigned_to = sc_to_int(assigned_to))
     ORDER BY c.NAME, c.ID;
END //

-- drawers of that cabinet holding cards of that user
DROP PROCEDURE IF EXISTS SP_RA_SelectENVOff_DRW //
CREATE PROCEDURE SP_RA_SelectENVOff_DRW(IN env VARCHAR(50), IN off VARCHAR(50), IN assigned_to VARCHAR(50), IN cabinet VARCHAR(50))
BEGIN
    SELECT d.ID, d.NAME
      FROM drawers d
     WHERE d.cabinet_id = sc_to_int(cabinet)
       AND EXISTS (SELECT 1
                     FROM files f
                    WHERE f.drawer_id = d.ID
                      AND f.assigned_to = sc_to_int(assigned_to))
     ORDER BY d.NAME, d.ID;
END //

-- possible target users: the other active entry users
DROP PROCEDURE IF EXISTS SP_RA_SelectAssignedTo //
CREATE PROCEDURE SP_RA_SelectAssignedTo(IN env VARCHAR(50), IN assigned_to VARCHAR(50))
BEGIN
    SELECT u.id AS ID, u.USER_NAME AS NAME
      FROM users u
     WHERE u.active = 1
       AND u.user_type = 'DEP'
       AND (NULLIF(TRIM(assigned_to), '') IS NULL OR u.id <> sc_to_int(assigned_to))
     ORDER BY u.USER_NAME, u.id;
END //

-- number of the from-user's cards in that drawer (all of them, keyed or not)
DROP PROCEDURE IF EXISTS SP_RA_GetCardCount //
CREATE PROCEDURE SP_RA_GetCardCount(IN env VARCHAR(50), IN off VARCHAR(50), IN assigned_to VARCHAR(50),
                                    IN cabinet VARCHAR(50), IN seq_no VARCHAR(50))
BEGIN
    SELECT COUNT(*) AS cnt
      FROM files f
     WHERE f.drawer_id = sc_to_int(seq_no)
       AND f.assigned_to = sc_to_int(assigned_to);
END //

-- moves @asscnt of the from-user's cards in that drawer to @assigned_user: the cards not yet
-- keyed first, then in file-id order.  Each move is logged in reassign_log.
DROP PROCEDURE IF EXISTS SP_RA_AssignCard //
CREATE PROCEDURE SP_RA_AssignCard(IN env VARCHAR(50), IN off VARCHAR(50), IN assigned_to VARCHAR(50),
                                  IN cabinet VARCHAR(50), IN seq_no VARCHAR(50),
                                  IN assigned_user VARCHAR(50), IN asscnt VARCHAR(50), IN assignby VARCHAR(50))
BEGIN
    DECLARE v_from INT;
    DECLARE v_to INT;
    DECLARE v_drawer INT;
    DECLARE v_cnt INT;
    DECLARE v_by INT;
    SET v_from   = sc_to_int(assigned_to);
    SET v_to     = sc_to_int(assigned_user);
    SET v_drawer = sc_to_int(seq_no);
    SET v_cnt    = sc_to_int(asscnt);
    SET v_by     = sc_to_int(assignby);

    IF v_from IS NOT NULL AND v_to IS NOT NULL AND v_to > 0 AND v_drawer IS NOT NULL
       AND v_cnt IS NOT NULL AND v_cnt > 0 THEN
        DROP TEMPORARY TABLE IF EXISTS tmp_ra_move;
        CREATE TEMPORARY TABLE tmp_ra_move (file_id INT NOT NULL PRIMARY KEY);
        INSERT INTO tmp_ra_move (file_id)
            SELECT f.file_id
              FROM files f
             WHERE f.drawer_id = v_drawer
               AND f.assigned_to = v_from
             ORDER BY f.processed, f.file_id
             LIMIT v_cnt;
        INSERT INTO reassign_log (file_id, from_user, to_user, assigned_by, assigned_date)
            SELECT t.file_id, v_from, v_to, v_by, NOW() FROM tmp_ra_move t;
        UPDATE files f
          JOIN tmp_ra_move t ON t.file_id = f.file_id
           SET f.assigned_to = v_to,
               f.assigned_by = v_by,
               f.assigned_date = NOW();
        DROP TEMPORARY TABLE IF EXISTS tmp_ra_move;
    END IF;
END //

DELIMITER ;
