-- The plainest seed: the unit and test GLU, and user 1, the administrator whose configuration every new user copies.
INSERT INTO GG_units (UNI_id_units, UNI_description) VALUES (1, 'mg/dL');
INSERT INTO GG_tests (TES_id_test, TES_name, UNI_id_units) VALUES (1, 'GLU', 1);
INSERT INTO GG_users (USE_name, USE_login, USE_password, USE_type, USE_active) VALUES ('Administrator', 'admin', 'admin', 'ADMIN', 1);
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'Header1', 'Gluco Guardian');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'Header2', 'Laboratory');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'LowColor', '#FF0000FF');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'NormalColor', '#FF008000');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'HighColor', '#FFFF0000');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'ShowLast', '7');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'General', 'Periods', '08:00-13:00;Breakfast|13:00-20:00;Lunch|20:00-08:00;Dinner');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'Test', 'GLU_min', '70');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'Test', 'GLU_max', '110');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'Test', 'GLU_ranges', '0-70;#FF0000FF|70-110;#FF008000|110-600;#FFFF0000');
INSERT INTO GG_configuration (USE_id_user, CFG_section, CFG_variable, CFG_value) VALUES (1, 'User', 'Sections', '');
