-- Small sample data so that the program started by hand shows something.
-- Re-loadable: fixed ids, REPLACE / INSERT IGNORE.  Ids used: users 1-3, environment 1,
-- office 1, cabinet 1, drawers 1-2, files 1001-1006 (user 1, drawer 1) and 1007-1008 (user 3,
-- drawer 2), premises 1-4.  Tests should use their own ids (e.g. >= 5000) or delete these.

REPLACE INTO users (id, USER_NAME, user_type, active) VALUES
    (1, 'entry1', 'DEP', 1),
    (2, 'qa1', 'QDEP', 1),
    (3, 'entry2', 'DEP', 1);

REPLACE INTO environments (ID, NAME) VALUES (1, 'Prod - I');
REPLACE INTO offices (ID, NAME, env_id) VALUES (1, 'Main Office', 1);
REPLACE INTO cabinets (ID, NAME, office_id) VALUES (1, 'Cabinet A', 1);
REPLACE INTO drawers (ID, NAME, cabinet_id) VALUES (1, 'Drawer 1', 1), (2, 'Drawer 2', 1);

REPLACE INTO files (file_id, file_name, drawer_id, assigned_to, qa_user, processed, fstatus, QAP) VALUES
    (1001, 'cards/drawer1/card_1001.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1002, 'cards/drawer1/card_1002.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1003, 'cards/drawer1/card_1003.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1004, 'cards/drawer1/card_1004.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1005, 'cards/drawer1/card_1005.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1006, 'cards/drawer1/card_1006.pdf', 1, 1, 2, 0, 'NEW', 0),
    (1007, 'cards/drawer2/card_1007.pdf', 2, 3, 2, 0, 'NEW', 0),
    (1008, 'cards/drawer2/card_1008.pdf', 2, 3, 2, 0, 'NEW', 0);

REPLACE INTO loa_codes (LOA, LOC_DESC) VALUES
    ('101', 'North Local Office'),
    ('102', 'South Local Office');

REPLACE INTO premises (id, PREMISE_NO, SITE_ID, HOUSE_NO, ADDR_PREFIX_1, ADDR_PREFIX_2, STREET_NM,
    ADDR_SUFFIX_CD, STREET_SUFFIX_CD, APARTMENT_NUMBER, BUILDING_NUMBER, SUITE, LOT_NO, TOWN_NM,
    County_name, TownshipName, RURAL_ROUTE_NUMBER, GRID_NUMBER, ZIP_CD, TAX_DISTRICT, DEVELOPMENT,
    LOCAL_OFFICE_NO) VALUES
    (1, 'P100001', '5001', '123', '', 'N', 'MAIN', '', 'ST', '', '', '', '', 'SPRINGFIELD',
        'GREENE', 'CENTER TWP', '', 'G-11', '62701', 'TD1', 'OAK HILLS', '101'),
    (2, 'P100002', '5002', '125', '', 'N', 'MAIN', '', 'ST', '', '', '', '', 'SPRINGFIELD',
        'GREENE', 'CENTER TWP', '', 'G-11', '62701', 'TD1', 'OAK HILLS', '101'),
    (3, 'P100003', '5003', '42', '', '', 'ELM', '', 'AVE', '', '', '', '', 'RIVERTON',
        'BLUE', 'RIVER TWP', 'RR 2', 'G-20', '62702', 'TD2', '', '102'),
    (4, 'P100004', '5004', '42', '', '', 'ELM', '', 'AVE', '', '', '', '', 'LAKEVIEW',
        'BLUE', 'LAKE TWP', '', 'G-21', '62703', 'TD2', '', '102');

INSERT IGNORE INTO lookup_values (list_name, t_values, sort_order) VALUES
    ('ADDR_PREFIX_1', 'OLD', 1), ('ADDR_PREFIX_1', 'NEW', 2),
    ('ADDR_PREFIX_2', 'N', 1), ('ADDR_PREFIX_2', 'S', 2), ('ADDR_PREFIX_2', 'E', 3), ('ADDR_PREFIX_2', 'W', 4),
    ('ADDR_SUFFIX_CD', 'N', 1), ('ADDR_SUFFIX_CD', 'S', 2), ('ADDR_SUFFIX_CD', 'E', 3), ('ADDR_SUFFIX_CD', 'W', 4),
    ('STREET_SUFFIX_CD', 'ST', 1), ('STREET_SUFFIX_CD', 'AVE', 2), ('STREET_SUFFIX_CD', 'RD', 3), ('STREET_SUFFIX_CD', 'DR', 4),
    ('CITY', 'SPRINGFIELD', 1), ('CITY', 'RIVERTON', 2), ('CITY', 'LAKEVIEW', 3),
    ('ServiceCardType', 'RESIDENTIAL', 1), ('ServiceCardType', 'COMMERCIAL', 2), ('ServiceCardType', 'INDUSTRIAL', 3),
    ('COUNTY', 'GREENE', 1), ('COUNTY', 'BLUE', 2),
    ('TOWNSHIP', 'CENTER TWP', 1), ('TOWNSHIP', 'RIVER TWP', 2), ('TOWNSHIP', 'LAKE TWP', 3),
    ('SUBDIVISION', 'OAK HILLS', 1), ('SUBDIVISION', 'PINE RIDGE', 2),
    ('LOA', '101', 1), ('LOA', '102', 2),
    ('MaterialType', 'STEEL', 1), ('MaterialType', 'PLASTIC', 2), ('MaterialType', 'COPPER', 3),
    ('RiserType', 'ANODELESS', 1), ('RiserType', 'STEEL', 2),
    ('Status', 'A', 1), ('Status', 'C', 2), ('Status', 'R', 3),
    ('PipeSize', '1/2"', 1), ('PipeSize', '3/4"', 2), ('PipeSize', '1"', 3),
    ('EFV', 'YES', 1), ('EFV', 'NO', 2),
    ('STUB', 'YES', 1), ('STUB', 'NO', 2),
    ('SKETCH', 'YES', 1), ('SKETCH', 'NO', 2),
    ('mainSize', '2"', 1), ('mainSize', '4"', 2), ('mainSize', '6"', 3),
    ('MainType', 'STEEL', 1), ('MainType', 'PLASTIC', 2), ('MainType', 'CAST IRON', 3);

-- the lists of the generic screens (Data Entry, Re-Data Entry, QA and Verify)
INSERT IGNORE INTO lookup_values (list_name, t_values, sort_order) VALUES
    ('PIPE SIZE', '1/2"', 1), ('PIPE SIZE', '3/4"', 2), ('PIPE SIZE', '1"', 3),
    ('PIPE TYPE', 'STEEL', 1), ('PIPE TYPE', 'PE', 2), ('PIPE TYPE', 'COPPER', 3),
    ('TAP SIZE', '3/4"', 1), ('TAP SIZE', '1"', 2), ('TAP SIZE', '2"', 3),
    ('MAIN SIZE', '2"', 1), ('MAIN SIZE', '4"', 2), ('MAIN SIZE', '6"', 3),
    ('MAIN TYPE', 'STEEL', 1), ('MAIN TYPE', 'PE', 2), ('MAIN TYPE', 'CAST IRON', 3),
    ('TESTED WITH', 'AIR', 1), ('TESTED WITH', 'GAS', 2),
    ('TESTED TO', '60', 1), ('TESTED TO', '90', 2), ('TESTED TO', '100', 3),
    ('PRESSURE', 'LOW', 1), ('PRESSURE', 'MEDIUM', 2), ('PRESSURE', 'HIGH', 3),
    ('Type_of_coating', 'TAPE', 1), ('Type_of_coating', 'EPOXY', 2),
    ('connection_data', 'TEE', 1), ('connection_data', 'SADDLE', 2),
    ('Reason_of_abandon', 'RENEWED', 1), ('Reason_of_abandon', 'VACANT', 2),
    ('Misc_Card_Type', 'METER', 1), ('Misc_Card_Type', 'REGULATOR', 2),
    ('Nature_of_work', 'NEW', 1), ('Nature_of_work', 'RENEWAL', 2), ('Nature_of_work', 'REPAIR', 3),
    ('Kind_of_joint', 'WELDED', 1), ('Kind_of_joint', 'COUPLED', 2);
