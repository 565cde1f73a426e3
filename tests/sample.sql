-- Sample data for the job tests, in the database server's current year (@y): three offices in two
-- sectors, their appropriations and allotments, OBRs with their lines, a voucher and two
-- augmentations. Office ids (officeid) differ from the rows' own ids on purpose.
SET @y = YEAR(NOW());
SET @jan1 = MAKEDATE(@y, 1);
INSERT INTO gl_sectors VALUES (1, 'GENERAL PUBLIC SERVICES'), (2, 'SOCIAL SERVICES');
INSERT INTO gl_offices (officeid, officeaccronym, officedescription, officecode_acctg, sectorid) VALUES
  (101, 'PGO', 'PROVINCIAL GOVERNOR''S OFFICE', '1011', 1),
  (102, 'PHO', 'PROVINCIAL HEALTH OFFICE', '4411', 2),
  (103, 'PACCO', 'PROVINCIAL ACCOUNTING OFFICE', '1081', 1);
INSERT INTO gl_users (username, hashpassword, firstname, middlename, lastname, accesslevel, officeid) VALUES
  ('clerk', MD5('clerk123'), 'Ana', 'B.', 'Cruz', 1, 103),
  ('chief', MD5('chief123'), 'Ben', 'C.', 'Reyes', 3, 103);
INSERT INTO gl_accounts (id, accountcode, accountdescription) VALUES
  (1, '5-01-01-010', 'Salaries and Wages - Regular'),
  (2, '5-02-01-010', 'Traveling Expenses - Local'),
  (3, '5-02-03-010', 'Office Supplies Expenses'),
  (4, '1-07-05-030', 'ICT Equipment');
INSERT INTO pbo_appropriation (id, budgetyear, officeid, accounttypeid, registryid, acctid, transid, transidprogram, transidproject, sourceid, orgid, PPAs, aipcode, amount, logdate) VALUES
  (1, @y, 101, 1, 1, 1, 0, 0, 0, 0, 0, '', '', 1000000, @jan1),
  (2, @y, 101, 1, 2, 2, 0, 0, 0, 0, 0, '', '', 200000, @jan1),
  (3, @y, 101, 1, 2, 3, 0, 0, 0, 0, 0, '', '', 150000, @jan1),
  (4, @y, 102, 1, 2, 2, 0, 0, 0, 0, 0, '', '', 120000, @jan1),
  (5, @y, 102, 1, 3, 4, 0, 0, 0, 0, 0, '', '', 500000, @jan1),
  (6, @y, 101, 2, 2, 2, 70, 7, 71, 1, 101, 'HEALTH CARAVAN', '3000-100-1', 80000, @jan1);
INSERT INTO pbo_allotment (approid, aronumber, amount, datereleased) VALUES
  (1, 'ARO-001', 500000, @jan1), (2, 'ARO-002', 100000, @jan1), (2, 'ARO-007', 0, @jan1),
  (3, 'ARO-003', 75000, @jan1), (4, 'ARO-004', 60000, @jan1), (5, 'ARO-005', 250000, @jan1),
  (6, 'ARO-006', 40000, @jan1), (1, 'ARO-008', 9999, NULL);
INSERT INTO pbo_obligation (id, obligationid, transid, officeid, budgetyear, obrnumber, payee, particulars, totalamount, auditedamount, status, dvnumber, dvdate, spcfundid, logdate) VALUES
  (1, 1, 5001, 101, @jan1, '0001', 'JUAN DELA CRUZ', 'Travel to Manila for the budget hearing', 12000, 0, 'CLASSIFIED', '', NULL, NULL, @jan1),
  (2, 2, 5002, 101, @jan1, '0002', 'OFFICE WAREHOUSE INC.', 'Office supplies for the first quarter', 30000, 5000, 'CLASSIFIED', 'DV-001', @jan1, NULL, @jan1),
  (3, 3, 5003, 102, @jan1, '0003', 'MEDTECH SUPPLY', 'ICT equipment for the health office', 45000, 0, 'PENDING', '', NULL, NULL, @jan1),
  (4, 4, 5004, 0, @jan1, '0004', 'NO OFFICE YET', 'Not yet assigned', 1000, 0, 'CLASSIFIED', '', NULL, NULL, @jan1),
  (5, 5, 4001, 101, MAKEDATE(@y - 1, 1), '0099', 'LAST YEAR', 'Last year''s OBR', 500, 0, 'CLASSIFIED', '', NULL, NULL, @jan1),
  (6, 6, 5006, 101, @jan1, '0006', 'CARAVAN CATERING', 'Meals for the health caravan', 20000, 0, 'CLASSIFIED', '', NULL, 7, @jan1);
INSERT INTO pbo_obligationqueue (id, obrqueueid, obligationid, transid, acctid, registryid, transidprogram, transidproject, fundsourceid, orgid, officeid, budgetyear, obrnumber, accountdetails, amount, dvamount, status, logdate) VALUES
  (1, 1, 1, 0, 2, 2, NULL, 0, 0, 0, 101, @y, '0001', 'Traveling Expenses - Local', 12000, 0, 'CLASSIFIED', @jan1),
  (2, 2, 2, 0, 3, 2, NULL, 0, 0, 0, 101, @y, '0002', 'Office Supplies Expenses', 20000, 5000, 'CLASSIFIED', @jan1),
  (3, 3, 2, 0, 2, 2, NULL, 0, 0, 0, 101, @y, '0002', 'Traveling Expenses - Local', 10000, 0, 'CLASSIFIED', @jan1),
  (4, 4, 3, 0, 4, 3, NULL, 0, 0, 0, 102, @y, '0003', 'ICT Equipment', 45000, 0, 'PENDING', @jan1),
  (5, 5, 6, 70, 2, 2, 7, 71, 1, 101, 101, @y, '0006', 'Traveling Expenses - Local', 20000, 0, 'CLASSIFIED', @jan1);
INSERT INTO pbo_obligationvoucher (id, obligationid, officeid, registryid, budgetyear, particulars, payee, obrnumber, dvdate, dvnumber, totalamount, status, logdate) VALUES
  (1, 2, 101, 2, @y, 'Office supplies, first delivery', 'OFFICE WAREHOUSE INC.', '0002', @jan1, 'DV-001', 5000, 'CLASSIFIED', @jan1);
INSERT INTO pbo_obligationvoucherdetail (id, obrvoucherid, obrqueueid, acctid, officeid, registryid, accountdetails, dvamount, status, logdate) VALUES
  (1, 1, 2, 3, 101, 2, 'Office Supplies Expenses', 5000, 'CLASSIFIED', @jan1);
INSERT INTO pbo_augmentationid (id, augmentyr, justification, totalamount, status, officeid, logdate) VALUES
  (1, @y, 'Realignment for more travel', 10000, 'APPROVED', 101, @jan1),
  (2, @y, 'Added equipment', 3000, 'APPROVED', 102, @jan1);
INSERT INTO pbo_augsourcedetail (augmentationid, officeid, detailid, accountid, registryid, amount, status, logdate) VALUES
  (1, 101, 3, 3, 2, 10000, 'APPROVED', @jan1);
INSERT INTO pbo_augtargetdetail (augmentationid, officeid, detailid, accountid, registryid, amount, status, logdate) VALUES
  (1, 101, 2, 2, 2, 10000, 'APPROVED', @jan1),
  (2, 102, 5, 4, 3, 3000, 'APPROVED', @jan1);
INSERT INTO pbo_supplementaldata (approid, officeid, accounttypeid, amount, status, logdate) VALUES (2, 101, 1, 5000, 'APPROVED', @jan1);
INSERT INTO pbo_savingsdata (approid, officeid, accounttypeid, amount, status, logdate) VALUES (1, 101, 1, 20000, 'APPROVED', @jan1);
