-- Anchor database, built into Adhesive.mdb (SQLite) at first open by the OleDb stand-in.
-- The products are invented samples for trying the program, not any maker's data.
CREATE TABLE Rod (SteelFamily TEXT, Futa REAL, Fy REAL);
INSERT INTO Rod VALUES ('ASTM F1554 Gr.36-CS', 58000, 36000);
INSERT INTO Rod VALUES ('ASTM F1554 Gr.55-CS', 75000, 55000);
INSERT INTO Rod VALUES ('ASTM A193 Gr.B7-CS', 125000, 105000);
INSERT INTO Rod VALUES ('ASTM F593 CW-SS', 100000, 65000);

CREATE TABLE Product (Id INTEGER PRIMARY KEY, Type TEXT, Company TEXT, Family TEXT, SteelFamily TEXT, ESR TEXT,
  Dia REAL, Hef REAL, HefMax REAL, Ase REAL, TfixMin REAL, TfixMax REAL, Lb REAL, Ls REAL, LCode TEXT, Fy REAL, Futa REAL,
  Ductile TEXT, Cracked TEXT, Seismic TEXT, Category INTEGER, kcr REAL, kuncr REAL, cac REAL, Npcr REAL, Npuncr REAL, Npeq REAL,
  Vsa REAL, Vsaeq REAL, Vsanom REAL, aVseis REAL, Le REAL, CHIcn REAL, BondCat INTEGER, tuncr REAL, tcr REAL, lambda_a REAL,
  Maker TEXT, Cond TEXT, Torque TEXT);
INSERT INTO Product (Type, Company, Family, SteelFamily, ESR, Dia, Hef, HefMax, Ase, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, aVseis, Le, BondCat, tuncr, tcr, lambda_a)
  VALUES ('Adhesive', 'Sample Co', 'Sample Epoxy A', 'ASTM F1554 Gr.36-CS', 'Sample ER-1', 0.5, 2.375, 10, 0.1419, 'Yes', 'Yes', 'Yes', 1, 17, 24, 12, 1.0, 4, 3, 1800, 1000, 1.0);
INSERT INTO Product (Type, Company, Family, SteelFamily, ESR, Dia, Hef, HefMax, Ase, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, aVseis, Le, BondCat, tuncr, tcr, lambda_a)
  VALUES ('Adhesive', 'Sample Co', 'Sample Epoxy A', 'ASTM F1554 Gr.36-CS', 'Sample ER-1', 0.625, 2.75, 12.5, 0.226, 'Yes', 'Yes', 'Yes', 1, 17, 24, 14, 1.0, 5, 3, 1700, 950, 1.0);
INSERT INTO Product (Type, Company, Family, SteelFamily, ESR, Dia, Hef, HefMax, Ase, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, aVseis, Le, BondCat, tuncr, tcr, lambda_a)
  VALUES ('Adhesive', 'Sample Co', 'Sample Hybrid B', 'ASTM A193 Gr.B7-CS', 'Sample ER-2', 0.5, 2.375, 10, 0.1419, 'Yes', 'No', 'No', 2, 17, 24, 10, 0.75, 4, 3, 1500, 0, 1.0);
INSERT INTO Product (Type, Company, Family, SteelFamily, ESR, Dia, Hef, HefMax, Ase, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, aVseis, Le, BondCat, tuncr, tcr, lambda_a)
  VALUES ('Adhesive', 'Sample Co', 'Sample Hybrid B', 'ASTM A193 Gr.B7-CS', 'Sample ER-2', 0.75, 3.5, 15, 0.3345, 'Yes', 'No', 'No', 2, 17, 24, 15, 0.75, 6, 3, 1400, 0, 1.0);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, TfixMin, TfixMax, Lb, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Vsanom, Le)
  VALUES ('Undercut', 'Sample Co', 'Sample Undercut U', 0.5, 5, 5, 0.1419, 0.25, 1.0, 7, 'A', 92000, 116000, 'Yes', 'Yes', 'Yes', 1, 24, 30, 10, 8000, 4);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, TfixMin, TfixMax, Lb, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Vsanom, Le)
  VALUES ('Undercut', 'Sample Co', 'Sample Undercut U', 0.625, 7, 7, 0.226, 0.25, 1.5, 9.5, 'B', 92000, 116000, 'Yes', 'Yes', 'Yes', 1, 24, 30, 14, 13000, 5);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, Lb, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Npcr, Npuncr, Npeq, Vsa, Vsaeq, Le)
  VALUES ('Expansion', 'Sample Co', 'Sample Wedge W', 0.375, 2, 2, 0.052, 3, 'C', 92000, 115000, 'Yes', 'Yes', 'Yes', 1, 17, 24, 6, 2100, 2900, 2100, 3700, 2600, 2);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, Lb, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Npcr, Npuncr, Npeq, Vsa, Vsaeq, Le)
  VALUES ('Expansion', 'Sample Co', 'Sample Wedge W', 0.5, 3.25, 3.25, 0.101, 4.5, 'D', 92000, 115000, 'Yes', 'Yes', 'Yes', 1, 17, 24, 9, 3000, NULL, 2900, 7000, 5000, 3.25);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, Lb, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Npcr, Npuncr, Npeq, Vsa, Vsaeq, Le)
  VALUES ('Expansion', 'Sample Co', 'Sample Sleeve S', 0.625, 4, 4, 0.162, 6, 'F', 92000, 115000, 'Yes', 'No', 'No', 2, 17, 24, 12, 0, 5200, 0, 11000, 0, 4);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, Lb, Ls, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Npcr, Npuncr, Npeq, Vsa, Vsaeq, Le)
  VALUES ('Screw', 'Sample Co', 'Sample Screw T', 0.375, 2.5, 2.5, 0.099, 3, 2.75, 'S3', 80000, 100000, 'No', 'Yes', 'Yes', 1, 17, 24, 4.5, 2200, 3100, 2200, 4800, 3400, 2.5);
INSERT INTO Product (Type, Company, Family, Dia, Hef, HefMax, Ase, Lb, Ls, LCode, Fy, Futa, Ductile, Cracked, Seismic, Category, kcr, kuncr, cac, Npcr, Npuncr, Npeq, Vsa, Vsaeq, Le)
  VALUES ('Screw', 'Sample Co', 'Sample Screw T', 0.5, 3.25, 3.25, 0.174, 4, 3.5, 'S4', 80000, 100000, 'No', 'Yes', 'Yes', 1, 17, 24, 6, 3300, 4500, 3300, 8600, 6000, 3.25);
