CREATE TABLE dict_1 (dict_1_no INT, dict_name);
CREATE TABLE dict_2 (dict_2_no INT, dict_1_no INT, dict_name);
CREATE TABLE dict_cat (cat_no INT, dict_2_no INT, cat_level INT, cat_type, parent_no INT, cat_name);
INSERT INTO dict_1 VALUES (1, 'Herbs'), (2, 'Formulas');
INSERT INTO dict_2 VALUES (1, 1, 'Roots'), (2, 1, 'Seeds');
INSERT INTO dict_cat VALUES (1, 1, 1, 'tab', NULL, 'Warm'), (2, 1, 2, 'herb', 1, 'Ginseng'),
 (3, 1, 2, 'herb', 1, 'Ginger'), (4, 1, 2, 'note', 1, 'Dose'), (5, 2, 1, 'tab', NULL, 'Cool');
