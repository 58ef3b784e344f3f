-- Stand-in data: sample rows to sign in with and try the page. Not part of the product.
INSERT INTO hospital VALUES ('H1', 'General Hospital', 2);
INSERT INTO outlet VALUES ('OU1', 'Main Pharmacy', 'H1'), ('OU2', 'Ward Store', 'H1');
INSERT INTO users VALUES ('U1', 'Asha Nair', 'OU1', 'H1'), ('U2', 'Ravi Menon', 'OU2', 'H1');
INSERT INTO unit_type VALUES ('TAB', 'Tablet'), ('BOT', 'Bottle'), ('NOS', 'Numbers');
INSERT INTO item VALUES
    ('IT1', 'Paracetamol 500mg', 'TAB'),
    ('IT2', 'Amoxicillin 250mg', 'TAB'),
    ('IT3', 'Cough Syrup 100ml', 'BOT'),
    ('IT4', 'Surgical Gloves', 'NOS');
INSERT INTO item_batch VALUES
    ('OU1', 'IT1', 'PC101', '2027-06-30', 500, 1.50),
    ('OU1', 'IT1', 'PC102', '2027-12-31', 200, 1.60),
    ('OU1', 'IT2', 'AM201', '2027-03-31', 100, 4.25),
    ('OU1', 'IT3', 'CS301', '2027-09-30', 40, 55.00),
    ('OU1', 'IT4', 'SG401', '2028-01-31', 1000, 8.00),
    ('OU2', 'IT1', 'PC201', '2027-08-31', 300, 1.55),
    ('OU2', 'IT3', 'CS302', '2027-10-31', 25, 56.00);
-- One pending request of the Main Pharmacy with two items.
INSERT INTO damage_request (drc_slno, ou_code, us_code, drc_mhcode, drd_date, drc_description, drn_amount)
    VALUES (1, 'OU1', 'U1', 'H1', '2026-12-01 10:00', 'Broken in transit', 130.00);
INSERT INTO damage_request_item (drc_slno, drn_itemslno, ou_code, it_code, drc_batchno, drn_qty, drn_amount)
    VALUES (1, 1, 'OU1', 'IT1', 'PC101', 50, 75.00), (1, 2, 'OU1', 'IT3', 'CS301', 1, 55.00);
