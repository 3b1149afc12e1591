-- Example rows for trying the page: outlet OUT01, requisitions dated today and yesterday.
INSERT INTO SALUTATION VALUES ('MR', 'Mr'), ('MRS', 'Mrs'), ('MS', 'Ms');
INSERT INTO PATIENT VALUES
    ('MR000101', 'MR', 'Arun Kumar', '1978-04-12', 'M', 'GEN', '9847000101', 'arun@example.org', '12 Beach Road', 'Kochi'),
    ('MR000102', 'MRS', 'Lakshmi Menon', '1985-11-30', 'F', 'VIP', '9847000102', NULL, '4 Temple Street', NULL),
    ('MR000103', 'MS', 'Sara Thomas', '2001-07-05', 'F', 'GEN', '9847000103', NULL, 'Flat 7, Palm Court', 'Ernakulam');
INSERT INTO DOCTOR VALUES ('DR01', 'Dr. Anil Varma', 'Y'), ('DR02', 'Dr. Deepa Nair', 'Y'), ('DR03', 'Dr. Joseph Mathew', 'N');
INSERT INTO NURSE VALUES (101, 'Anitha Raj'), (102, 'Beena Paul'), (103, 'Celine George');
INSERT INTO PROCEDURE_CATEGORY VALUES ('XRAY', 'X-Ray', 'R'), ('CTS', 'CT Scan', 'R'), ('USG', 'Ultrasound', 'R'), ('HAEM', 'Haematology', 'L');
INSERT INTO PROCEDURES VALUES ('XR001', 'X-Ray Chest PA', 'XRAY'), ('CT001', 'CT Brain Plain', 'CTS'),
    ('CT002', 'CT Abdomen Contrast', 'CTS'), ('US001', 'USG Abdomen', 'USG');
INSERT INTO IP_ADMISSION VALUES ('IP0001', 'MR000103', '204', 'Ward 2');
INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, VISIT_SLNO, IP_NO, DO_CODE, PRC_REMARKS, PRC_PRIORITY) VALUES
    (1, datetime('now', 'localtime', '-1 day'), 'OUT01', 'MR000101', 'V0101', NULL, 'DR03', 'Chest pain', 'Normal'),
    (2, datetime('now', 'localtime'), 'OUT01', 'MR000102', 'V0102', NULL, 'DR03', 'Fasting since morning', 'High'),
    (3, datetime('now', 'localtime'), 'OUT01', 'MR000103', NULL, 'IP0001', 'DR03', NULL, 'Normal');
INSERT INTO RAD_REQUEST_ITEM (PR_SLNO, PRN_ITEMSLNO, PD_CODE) VALUES (1, 1, 'XR001'), (2, 1, 'CT002'), (2, 2, 'US001'), (3, 1, 'CT001');
INSERT INTO RAD_CHECKLIST (RCN_SLNO, PR_SLNO, PRN_ITEMSLNO, RCC_PLAIN, RCC_IVCONTRAST, RCC_RECTALCONTRAST, RCC_ORALCONTRAST, RCC_MANNITOL)
    VALUES (1, 2, 1, 'N', 'Y', 'N', 'Y', '100 ml before the scan');
