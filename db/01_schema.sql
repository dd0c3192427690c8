-- Schema of the service card keying database (MariaDB).
-- Plain working form. Loaded first; safe to load again (CREATE TABLE IF NOT EXISTS).
--
-- Conventions
--   * blank dates in keyed data are stored as 1900-01-01 (the screens test = #1/1/1900#)
--   * text columns are VARCHAR; NULL and '' both mean "empty" in comparisons
--   * files.processed  : 0 = not yet keyed, 1 = keyed (SUBMIT/UPDATE through the entry screen)
--   * files.fstatus    : text shown in the File Status box (NEW, SUBMITTED, UPDATED, PASSED, QA VERIFIED)
--   * files.SUBMITTED_FLAG : NULL/'' = open; any non-empty text (e.g. 'Y') = the card's data has been
--                        handed to the client ("with PRIRATEC now"): no further UPDATE allowed.
--                        Nothing in the program sets it; an export job / the supervisor does.

SET NAMES utf8mb4;

-- users: DEP = data entry operator, QDEP = QA operator (SUP = supervisor, unused by the screens)
CREATE TABLE IF NOT EXISTS users (
    id          INT          NOT NULL PRIMARY KEY,
    USER_NAME   VARCHAR(100) NOT NULL,
    user_type   VARCHAR(10)  NOT NULL DEFAULT 'DEP',
    active      TINYINT      NOT NULL DEFAULT 1
);

-- environment / office / cabinet / drawer tree (where the paper cards physically came from)
CREATE TABLE IF NOT EXISTS environments (
    ID    INT          NOT NULL PRIMARY KEY,
    NAME  VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS offices (
    ID      INT          NOT NULL PRIMARY KEY,
    NAME    VARCHAR(100) NOT NULL,
    env_id  INT          NULL
);

CREATE TABLE IF NOT EXISTS cabinets (
    ID         INT          NOT NULL PRIMARY KEY,
    NAME       VARCHAR(100) NOT NULL,
    office_id  INT          NOT NULL
);

CREATE TABLE IF NOT EXISTS drawers (
    ID          INT          NOT NULL PRIMARY KEY,
    NAME        VARCHAR(100) NOT NULL,
    cabinet_id  INT          NOT NULL
);

-- files: one row per scanned card (image).  file_name = S3 object key.
CREATE TABLE IF NOT EXISTS files (
    file_id            INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_name          VARCHAR(500) NOT NULL DEFAULT '',
    drawer_id          INT          NULL,
    parent_file_id     INT          NULL,          -- set on duplicates made by AddDuplicateRecord
    assigned_to        INT          NULL,          -- entry user (users.id)
    assigned_by        INT          NULL,
    assigned_date      DATETIME     NULL,
    qa_user            INT          NULL,          -- QA user (users.id)
    processed          TINYINT      NOT NULL DEFAULT 0,
    fstatus            VARCHAR(50)  NOT NULL DEFAULT 'NEW',
    entry_by           INT          NULL,
    entry_date         DATETIME     NULL,
    update_by          INT          NULL,
    update_date        DATETIME     NULL,
    passed             TINYINT      NOT NULL DEFAULT 0,   -- passed to supervisor
    passed_by          INT          NULL,
    passed_date        DATETIME     NULL,
    remark             VARCHAR(1000) NULL,               -- pass-to-supervisor remark
    last_remark        VARCHAR(1000) NULL,               -- latest remark (pass or QA)
    qa_status          VARCHAR(20)  NOT NULL DEFAULT '', -- '' = not QA'd, 'VERIFIED'
    qa_verified_by     INT          NULL,
    qa_verified_date   DATETIME     NULL,
    QAP                DECIMAL(10,4) NOT NULL DEFAULT 0, -- QA percentage shown (rounded) by ViewandQA
    SUBMITTED_FLAG     VARCHAR(10)  NULL,
    submitted_date     DATETIME     NULL,
    max_duplicates     INT          NOT NULL DEFAULT 10,
    KEY ix_files_assigned (assigned_to, file_id),
    KEY ix_files_drawer (drawer_id)
);

-- keyed data: one row per file id (the first keying / current data)
CREATE TABLE IF NOT EXISTS service_data (
    file_id               INT          NOT NULL PRIMARY KEY,
    file_name             VARCHAR(500) NULL,
    file_type             VARCHAR(50)  NULL,
    add_streetno          VARCHAR(50)  NULL,
    add_prefix            VARCHAR(50)  NULL,
    add_prefix_2          VARCHAR(50)  NULL,
    add_streetname        VARCHAR(200) NULL,
    add_suffix            VARCHAR(50)  NULL,
    street_suffix_cd      VARCHAR(50)  NULL,
    STREET_LOCATION_1_CD  VARCHAR(100) NULL,
    STREET_LOCATION_2_CD  VARCHAR(100) NULL,
    city                  VARCHAR(100) NULL,
    County_Name           VARCHAR(100) NULL,
    Township_Name         VARCHAR(100) NULL,
    subdivision           VARCHAR(200) NULL,
    PREMISE_NO            VARCHAR(50)  NULL,
    Site_ID               VARCHAR(50)  NULL,
    LOA                   VARCHAR(50)  NULL,
    Linen_Number          VARCHAR(100) NULL,
    Material_Type         VARCHAR(100) NULL,
    Riser_Type            VARCHAR(100) NULL,
    Grid_Code             VARCHAR(100) NULL,
    TypeOfService         VARCHAR(100) NULL,
    date_installed        DATETIME     NOT NULL DEFAULT '1900-01-01',
    Status                VARCHAR(50)  NULL,
    Regulator_install_Dt  DATETIME     NOT NULL DEFAULT '1900-01-01',
    DATE_ABANDON          DATETIME     NOT NULL DEFAULT '1900-01-01',
    remark                VARCHAR(1000) NULL,
    RuralRoute            VARCHAR(100) NULL,
    Development           VARCHAR(200) NULL,
    ServiceSketch         VARCHAR(100) NULL,
    TaxDistrict           VARCHAR(100) NULL,
    ZipCode               VARCHAR(20)  NULL,
    EFV                   VARCHAR(50)  NULL,
    STUB                  VARCHAR(50)  NULL,
    PIPE_SIZE             VARCHAR(50)  NULL,
    PIPE_LENGTH           VARCHAR(50)  NULL,
    APARTMENT_NUMBER      VARCHAR(50)  NULL,
    BUILDING_NUMBER       VARCHAR(50)  NULL,
    SUITE                 VARCHAR(50)  NULL,
    LOT_NUMBER            VARCHAR(50)  NULL,
    Comments              VARCHAR(2000) NULL,
    MAIN_SIZE             VARCHAR(50)  NULL,
    MAIN_TYPE             VARCHAR(50)  NULL,
    GIS_ID                VARCHAR(100) NULL,
    OperatingArea         VARCHAR(100) NULL,
    LOC_Description       VARCHAR(200) NULL,
    ContentType           VARCHAR(100) NULL,
    created_date          DATETIME     NULL,
    updated_date          DATETIME     NULL
);

-- duplicate image records made with CREATE (AddDuplicateRecord); the new files rows point back too
CREATE TABLE IF NOT EXISTS duplicate_records (
    id              INT      NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_id         INT      NOT NULL,   -- the original card
    new_file_id     INT      NOT NULL,   -- the duplicate files row
    created_date    DATETIME NULL
);

-- lookup lists: one row per (list, value); list_name as the screens ask for it
CREATE TABLE IF NOT EXISTS lookup_values (
    id          INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    list_name   VARCHAR(50)  NOT NULL,
    t_values    VARCHAR(200) NOT NULL,
    sort_order  INT          NOT NULL DEFAULT 0,
    UNIQUE KEY ux_lookup (list_name, t_values)
);

-- LOA (local office) codes and descriptions
CREATE TABLE IF NOT EXISTS loa_codes (
    LOA       VARCHAR(50)  NOT NULL PRIMARY KEY,
    LOC_DESC  VARCHAR(200) NOT NULL DEFAULT ''
);

-- premises: the client's address / asset master
CREATE TABLE IF NOT EXISTS premises (
    id                  INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    PREMISE_NO          VARCHAR(50)  NOT NULL,
    SITE_ID             VARCHAR(50)  NULL,
    HOUSE_NO            VARCHAR(50)  NULL,
    ADDR_PREFIX_1       VARCHAR(50)  NULL,
    ADDR_PREFIX_2       VARCHAR(50)  NULL,
    STREET_NM           VARCHAR(200) NULL,
    ADDR_SUFFIX_CD      VARCHAR(50)  NULL,
    STREET_SUFFIX_CD    VARCHAR(50)  NULL,
    APARTMENT_NUMBER    VARCHAR(50)  NULL,
    BUILDING_NUMBER     VARCHAR(50)  NULL,
    SUITE               VARCHAR(50)  NULL,
    LOT_NO              VARCHAR(50)  NULL,
    TOWN_NM             VARCHAR(100) NULL,
    County_name         VARCHAR(100) NULL,
    TownshipName        VARCHAR(100) NULL,
    RURAL_ROUTE_NUMBER  VARCHAR(50)  NULL,
    GRID_NUMBER         VARCHAR(50)  NULL,
    ZIP_CD              VARCHAR(20)  NULL,
    TAX_DISTRICT        VARCHAR(100) NULL,
    DEVELOPMENT         VARCHAR(200) NULL,
    LOCAL_OFFICE_NO     VARCHAR(50)  NULL,
    KEY ix_premises_no (PREMISE_NO),
    KEY ix_premises_site (SITE_ID),
    KEY ix_premises_street (STREET_NM, HOUSE_NO)
);

-- remarks / messages about a card (frm_vwMsg grid)
CREATE TABLE IF NOT EXISTS service_card_remarks (
    id            INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_id       INT           NOT NULL,
    remark_type   VARCHAR(20)   NOT NULL DEFAULT '',   -- PASS, QA, ...
    remark        VARCHAR(1000) NOT NULL DEFAULT '',
    remark_by     INT           NULL,
    remark_date   DATETIME      NULL,
    KEY ix_remarks_file (file_id)
);

-- field mismatches between keyings (second keying / QA)
CREATE TABLE IF NOT EXISTS mismatches (
    id            INT           NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_id       INT           NOT NULL,
    fieldname     VARCHAR(100)  NOT NULL,
    field_values  VARCHAR(1000) NULL,
    created_by    INT           NULL,
    created_date  DATETIME      NULL,
    KEY ix_mismatch_file (file_id)
);

-- files queued for manual QA (frm_manualpopup)
CREATE TABLE IF NOT EXISTS manual_qa_queue (
    id           INT      NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_id      INT      NOT NULL,
    uid          INT      NOT NULL,
    queued_date  DATETIME NULL,
    done         TINYINT  NOT NULL DEFAULT 0,
    KEY ix_manualqa (uid, done, id)
);

-- log of reassignments (frm_Reassign_PRIRATEC)
CREATE TABLE IF NOT EXISTS reassign_log (
    id            INT      NOT NULL AUTO_INCREMENT PRIMARY KEY,
    file_id       INT      NOT NULL,
    from_user     INT      NULL,
    to_user       INT      NULL,
    assigned_by   INT      NULL,
    assigned_date DATETIME NULL
);
