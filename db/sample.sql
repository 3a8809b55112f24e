-- Sample data. Log in as ADMIN / admin123 (menus, outlets) or CLERK / clerk123 (no menus).
INSERT INTO Hospital VALUES ('City General Hospital', '12 Main Road', '', 'North Block', 'Chennai', 0, 20);

INSERT INTO MultiHospital VALUES
    ('MH1', 'City Main Campus', 'Ward A', '', NULL, NULL),
    ('MH2', 'Lake View Hospital', '4 Lake Road', 'Madurai', NULL, NULL);

INSERT INTO Outlet VALUES
    ('OU1', 'Main Store', 'MH1'),
    ('OU2', 'Pharmacy Store', 'MH1'),
    ('OU3', 'Lake Store', 'MH2'),
    ('OU4', 'Lake Pharmacy', 'MH2');

INSERT INTO Users VALUES
    ('ADMIN', 'admin', 'anitha kumar', 'store manager', 'admin123', 'MH1'),
    ('CLERK', 'clerk', '', 'clerk', 'clerk123', '');

-- ADMIN is listed for OU2 but marked for it in module PH only, not IT.
INSERT INTO UserOutlet VALUES
    ('ADMIN', 'OU1', 'IT'), ('ADMIN', 'OU2', 'PH'), ('ADMIN', 'OU3', 'IT'), ('ADMIN', 'OU4', 'IT'),
    ('CLERK', 'OU4', 'IT');

INSERT INTO Module VALUES ('IT', 'Indent Management'), ('PH', 'Pharmacy');

INSERT INTO Menu VALUES
    (1, 'Indent Request', 'IndentRequest.aspx', 1, 'Indent', 0, 'IT', 'E', 'MM', 'Y'),
    (2, 'Indent Approval', 'IndentApproval.aspx?Type=A', 1, 'Indent', 0, 'IT', 'E', 'MM', 'N'),
    (3, 'Indent Register', 'IndentRegister.aspx', 2, 'Reports', 12, 'IT', 'R', 'MM', 'N'),
    (4, 'Stock Statement', 'StockStatement.aspx?ExtUrl=Y', 2, 'Reports', 0, 'IT', 'R', 'MM', 'N'),
    (5, 'Indent Home', 'Default.aspx', 0, 'Top', 0, 'IT', 'E', 'TM', 'N'),
    (6, 'Pending Indents Of All Outlets And Hospitals', 'IndentApproval.aspx', 0, 'Top', 0, 'IT', 'E', 'TM', 'N');

INSERT INTO UserMenu VALUES ('ADMIN', 1), ('ADMIN', 2), ('ADMIN', 3), ('ADMIN', 4), ('ADMIN', 5), ('ADMIN', 6);
