-- Helper functions used by the procedures (not called by the client).

DELIMITER //

-- text from a ComboBox.SelectedValue / TextBox -> INT; NULL for NULL, blank or non-numeric
-- ('2.5' -> 2: the decimals are dropped)
DROP FUNCTION IF EXISTS sc_to_int //
CREATE FUNCTION sc_to_int(s VARCHAR(100)) RETURNS INT
    DETERMINISTIC
BEGIN
    DECLARE t VARCHAR(100);
    SET t = TRIM(COALESCE(s, ''));
    IF t REGEXP '^-?[0-9]{1,9}$' THEN
        RETURN CAST(t AS SIGNED);
    END IF;
    IF t REGEXP '^-?[0-9]{1,9}[.][0-9]*$' THEN
        RETURN CAST(SUBSTRING_INDEX(t, '.', 1) AS SIGNED);
    END IF;
    RETURN NULL;
END //

-- date text from the screens: 'MM/dd/yyyy' (also M/d/yyyy, yyyy-MM-dd); '' / NULL -> 1900-01-01;
-- other text is refused, as SQL Server refuses to convert it
DROP FUNCTION IF EXISTS sc_to_date //
CREATE FUNCTION sc_to_date(s VARCHAR(50)) RETURNS DATETIME
    DETERMINISTIC
BEGIN
    DECLARE v DATETIME DEFAULT NULL;
    DECLARE t VARCHAR(50);
    SET t = TRIM(COALESCE(s, ''));
    IF t = '' THEN
        RETURN '1900-01-01';
    END IF;
    BEGIN
        DECLARE CONTINUE HANDLER FOR SQLEXCEPTION SET v = NULL;
        IF t REGEXP '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}' THEN
            SET v = STR_TO_DATE(SUBSTRING_INDEX(t, ' ', 1), '%m/%d/%Y');
        ELSEIF t REGEXP '^[0-9]{4}-[0-9]{1,2}-[0-9]{1,2}' THEN
            SET v = STR_TO_DATE(SUBSTRING_INDEX(t, ' ', 1), '%Y-%m-%d');
        END IF;
    END;
    IF v IS NULL THEN
        SIGNAL SQLSTATE '22007' SET MESSAGE_TEXT = 'Conversion failed when converting date and/or time from character string.';
    END IF;
    RETURN v;
END //

-- NULL-or-blank test used for "blank parameter = no filter"
DROP FUNCTION IF EXISTS sc_blank //
CREATE FUNCTION sc_blank(s VARCHAR(500)) RETURNS TINYINT
    DETERMINISTIC
BEGIN
    RETURN s IS NULL OR TRIM(s) = '';
END //

-- equality where NULL and '' (and surrounding spaces) are the same
DROP FUNCTION IF EXISTS sc_eq //
CREATE FUNCTION sc_eq(a VARCHAR(500), b VARCHAR(500)) RETURNS TINYINT
    DETERMINISTIC
BEGIN
    RETURN TRIM(COALESCE(a, '')) = TRIM(COALESCE(b, ''));
END //

DELIMITER ;
