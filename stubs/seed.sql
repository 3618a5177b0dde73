-- Stand-in for the master rows that the rest of the hospital system holds: a few pharmacies,
-- pharmacy counters, nursing stations, outlets, billing counters and one casualty counter (CA01)
-- with its settings. The start command loads it into a new database after src/App_Data/schema.sql.

INSERT INTO OUTLET (OU_CODE, OUC_DESC) VALUES
    ('OU01', 'Casualty Store'),
    ('OU02', 'Casualty Billing'),
    ('OU03', 'Admission Desk'),
    ('OU10', 'Main Pharmacy Outlet'),
    ('OU11', 'Casualty Pharmacy Outlet'),
    ('OU12', 'Outpatient Pharmacy Outlet');

INSERT INTO PHARMACY (PH_CODE, PHC_NAME, PHC_OUCODE, PHC_CASUALTYPHARMACY) VALUES
    ('PH01', 'Main Pharmacy', 'OU10', 'Y'),
    ('PH02', 'Casualty Pharmacy', 'OU11', 'Y'),
    ('PH03', 'Outpatient Pharmacy', 'OU12', 'N');

INSERT INTO PHARMACYCOUNTER (PCC_CODE, PCC_DESC) VALUES
    ('PC01', 'Casualty Counter 1'),
    ('PC02', 'Main Counter 1');

INSERT INTO NURSINGSTATION (NS_CODE, NSC_DESC) VALUES
    ('NS01', 'Casualty Ward'),
    ('NS02', 'ICU');

INSERT INTO BILLINGCOUNTER (CNC_CODE, CNC_DESC) VALUES
    ('BC01', 'Casualty Cash Counter'),
    ('BC02', 'Main Cash Counter');

INSERT INTO CASUALTYCOUNTER (CAC_CODE, CAC_DESC, CAC_PHCODE, CAC_PHCNTR, CAC_NSCODE, CAC_OUCODE, CAC_BILLCNCODE,
    CAC_BILLOUCODE, CAC_ADMOUCODE, CAC_DEFLTREQTOPHARM, CAC_REQUIREDMULTIPHARMREQ, CAC_QUCKRSLTAUTOVERIFICATION,
    CAC_SHOWPROCEDURERATE, CAC_HIDECOLASSESSMENT) VALUES
    ('CA01', 'Casualty', 'OU11', 'PC01', 'NS01', 'OU01', 'BC01', 'OU02', 'OU03', 'OU10', 'Y', 'Y', 'N', 'N');

INSERT INTO CASUALTYSETTINGS (CSN_CACODE, CSN_PENDPROCDGRACEMINTS) VALUES ('CA01', 30);
