-- Sample data for trying the page (README): patients, doctors, procedures, equipment, users.
INSERT INTO OUTLET VALUES ('NS1', 'Nurse Station 1', 'MH01', 'Y'), ('NS2', 'Nurse Station 2', 'MH01', 'N');
INSERT INTO USERS VALUES ('NURSE1', 'Nurse One', 'MH01', 'NS1'), ('VIEWER', 'Viewer', 'MH01', 'NS1');
INSERT INTO USER_RIGHTS VALUES ('NURSE1', 'IP', 'SERVICEENTRY', 'MH01', 'Y', 'Y'), ('NURSE1', 'NS', 'SERVICEENTRY', 'MH01', 'Y', 'Y'),
    ('VIEWER', 'IP', 'SERVICEENTRY', 'MH01', 'N', 'N');
INSERT INTO USER_MENU VALUES ('NURSE1', 'MH01', 'NS', 'SERVICERATE'), ('NURSE1', 'MH01', 'NS', 'SERVICEDISC'),
    ('NURSE1', 'MH01', 'NS', 'SERVICECOPAY'), ('NURSE1', 'MH01', 'NS', 'TAXCHANGE'), ('NURSE1', 'MH01', 'NS', 'NONOUTLETSERVEDITABLE');
INSERT INTO DISCOUNT_AUTHORITY VALUES ('DA1', 'Medical Superintendent');
INSERT INTO DISCOUNT_CATEGORY VALUES ('DC1', 'Staff');
INSERT INTO DOCTOR VALUES ('D1', 'Asha Rao'), ('D2', 'Vikram Menon');
INSERT INTO ROOM_CATEGORY VALUES ('RC1', 'General Ward'), ('RC2', 'Private Room');
INSERT INTO TAX VALUES ('T0', 'Nil', 0, 0), ('T5', 'GST 5%', 5, 50);
INSERT INTO PROCEDURES VALUES ('P1', 'Dressing', 'N', 'T0'), ('P2', 'Injection', 'Y', 'T5'), ('P3', 'Nebulization', 'N', 'T0'),
    ('P9', 'Ventilator use', 'N', 'T0');
INSERT INTO PROCEDURE_RATE VALUES ('P1', 'RC1', 'MH01', 150, 0), ('P2', 'RC1', 'MH01', 80, 10), ('P3', 'RC1', 'MH01', 200, 0),
    ('P1', 'RC2', 'MH01', 250, 0), ('P2', 'RC2', 'MH01', 120, 0), ('P9', 'RC1', 'MH01', 0, 0);
INSERT INTO EQUIPMENT VALUES ('E1', 'Ventilator', 'Y', 2, 300), ('E2', 'Infusion Pump', 'N', 0, 500);
INSERT INTO INSURANCE VALUES ('INS1', 'Star Health', 'CU1', 10000, 'N');
INSERT INTO SCHEME VALUES ('SC1', 'Corporate Scheme');
INSERT INTO SCHEME_RATE VALUES ('SC1', 'RC1', 'P1', 'MH01', 120, 5, 10), ('SC1', 'RC1', 'P2', 'MH01', 70, 0, 20);
INSERT INTO PACKAGE VALUES ('PK1', 'Maternity Package');
INSERT INTO PACKAGE_ITEM VALUES ('PK1', 'P3', 5, 100);
INSERT INTO INPATIENT VALUES
    ('IP1001', 'PT5001', 'Ravi Kumar', 'M', 45, 0, 0, '2026-12-10 09:30:00', 'D1', 'NS1', 'RC1', 'Ward A', 'B-12', 'BD12',
        'SC1', 'INS1', 'N', 10, 'Y', NULL, NULL, '2026-12-12 23:59:59', NULL),
    ('IP1002', 'PT5002', 'Meena Das', 'F', 30, 2, 0, '2026-12-11 14:00:00', 'D2', 'NS1', 'RC1', 'Ward A', 'B-14', 'BD14',
        NULL, NULL, NULL, NULL, 'N', NULL, 'PT9001', NULL, NULL),
    ('IP1003', 'PT5003', 'Lata Iyer', 'F', 28, 0, 0, '2026-12-12 08:00:00', 'D1', 'NS1', 'RC1', 'Ward B', 'B-21', 'BD21',
        NULL, NULL, NULL, NULL, 'N', 'PK1', NULL, NULL, NULL);
INSERT INTO DISCOUNT_BALANCE VALUES ('PT9001', 500);
INSERT INTO SERVICE_LINE (SVC_NO, SVC_FINYEAR, IP_NO, SVD_DATE, SVC_EQUIP, PD_CODE, DO_CODE, SVC_QTY, SVC_RATE, SVC_DISPER,
    SVN_DISAMT, SVC_AMOUNT, SVC_COPAYPER, SVC_COPAYAMT, SVC_INSURED, PK_CODE, SVC_STATUS, SVC_TAXCODE, SVN_TAXPER, SVN_TOTTAX,
    SVN_TOTTAXCH, SVN_TOTTAXCR, SVN_TAXSPLITPER, SVC_TAXONNET, OU_CODE, US_CODE, MH_CODE, BD_CODE, RC_CODE, SVC_RECADDED)
    VALUES ('1', '2026-27', 'IP1001', '2026-12-11 10:00:00', 'N', 'P1', 'D1', 2, 120, 0, 0, 240, 10, 24, 'Y', '', 'A', 'T0', 0, 0,
        0, 0, 0, 'N', 'NS1', 'NURSE1', 'MH01', 'BD12', 'RC1', 'NS_SERVICEENTRY'),
    ('2', '2026-27', 'IP1001', '2026-12-13 11:00:00', 'N', 'P2', 'D1', 1, 70, 0, 0, 70, 20, 14, 'Y', '', 'A', 'T5', 5, 3.5,
        0, 0, 2.5, 'N', 'NS2', 'NURSE1', 'MH01', 'BD12', 'RC1', 'NS_SERVICEENTRY');
