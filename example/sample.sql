-- A small sample company for the host: two branches, their customers, items with a brand, a
-- posted period that ended in the past, four outward documents and one earlier release.
insert into adbranches (brancode, brandesc) values (1, 'Main Warehouse'), (2, 'City Store');
insert into adsetup (postdate) values ('2026-06-30');
insert into glaccts (brancode, acctcode, acctdesc, strno) values
    (1, 'C001', 'Acme Traders', 'GST-1001'), (1, 'C002', 'Blue Ocean Foods', 'GST-1002'),
    (2, 'C101', 'Corner Mart', 'GST-2001'), (2, 'C102', 'Delta Supplies', 'GST-2002');
insert into icitembrands (brandcode, branddesc) values ('B01', 'Sunrise');
insert into icitems (itemcode, refitemcode, itemdesc, packsize, pkngunit, brandcode) values
    ('ITM001', 'R-001', 'Basmati Rice 5kg', '5kg', 'BAG', 'B01'),
    ('ITM002', 'R-002', 'Sunflower Oil 1L', '1L', 'BTL', 'B01'),
    ('ITM003', 'R-003', 'Green Tea 100g', '100g', 'BOX', 'B01');
insert into glmast (brancode, vochtype, vochno, vochdate, corrcode, refno, iscancel) values
    (1, 'WMSOTW', '1001', '2026-11-20', 'C001', 'INV-501', 0),
    (1, 'WMSOTW', '1002', '2026-12-01', 'C002', 'INV-502', 0),
    (2, 'WMSOTW', '2001', '2026-11-25', 'C101', 'INV-901', 0),
    (2, 'WMSOTW', '2002', '2026-12-05', 'C102', 'INV-902', 0);
insert into wmstran (brancode, vochtype, vochno, tranno, vochdate, locacode, itemcode, itemdesc, holdqty, iscancel) values
    (1, 'WMSOTW', '1001', 1, '2026-11-20', 1, 'ITM001', 'Basmati Rice 5kg', 10, 0),
    (1, 'WMSOTW', '1001', 2, '2026-11-20', 1, 'ITM002', 'Sunflower Oil 1L', 5, 0),
    (1, 'WMSOTW', '1002', 1, '2026-12-01', 1, 'ITM003', 'Green Tea 100g', 8, 0),
    (1, 'WMSOTW', '1002', 2, '2026-12-01', 2, 'ITM001', 'Basmati Rice 5kg', 4, 0),
    (2, 'WMSOTW', '2001', 1, '2026-11-25', 1, 'ITM002', 'Sunflower Oil 1L', 12, 0),
    (2, 'WMSOTW', '2002', 1, '2026-12-05', 1, 'ITM003', 'Green Tea 100g', 3, 0);
insert into glmast (brancode, vochtype, vochno, vochdate, corrcode, refbrancode, refvochtype, refvochno, refno, remarks, iscancel) values
    (1, 'WMSREL', '1', '2026-12-02', 'C001', 1, 'WMSOTW', '1001', 'INV-501', 'First lot', 0);
insert into wmstran (brancode, vochtype, vochno, tranno, vochdate, locacode, itemcode, itemdesc, holdqty, releaseqty, iscancel) values
    (1, 'WMSREL', '1', 1, '2026-12-02', 1, 'ITM001', 'Basmati Rice 5kg', 10, 4, 0);
