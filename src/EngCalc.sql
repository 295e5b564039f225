-- EngCalc database: schema and sample data. The build makes EngCalc.db from this file.
-- Columns are read by position, so their order matters.

CREATE TABLE tbGroup (GID TEXT, GrpName TEXT, GrpDF TEXT);
INSERT INTO tbGroup VALUES ('1', 'Mechanics', '0');
INSERT INTO tbGroup VALUES ('2', 'Heat and Gases', '0');
INSERT INTO tbGroup VALUES ('21', 'Material Constants', '0');
INSERT INTO tbGroup VALUES ('9', 'Retired Formulas', '1');

-- One formula a row: inputs and outputs by name, their units by tbUnits.UID (inputs first),
-- and each output's formula written with Iput1..Iput8. A short ID leaves unused names NULL;
-- a long ID marks them "0" and ends its unit list with a comma.
CREATE TABLE tbMain (ID TEXT, GID TEXT, Title TEXT, Inputs TEXT, Outputs TEXT, Input1 TEXT, Input2 TEXT, Input3 TEXT, Input4 TEXT, Input5 TEXT, Input6 TEXT, Input7 TEXT, Input8 TEXT, InputSym1 TEXT, InputSym2 TEXT, InputSym3 TEXT, InputSym4 TEXT, InputSym5 TEXT, InputSym6 TEXT, InputSym7 TEXT, InputSym8 TEXT, Output1 TEXT, Output2 TEXT, Output3 TEXT, Output4 TEXT, Output5 TEXT, Output6 TEXT, Output7 TEXT, Output8 TEXT, OutputSym1 TEXT, OutputSym2 TEXT, OutputSym3 TEXT, OutputSym4 TEXT, OutputSym5 TEXT, OutputSym6 TEXT, OutputSym7 TEXT, OutputSym8 TEXT, Units TEXT, Formula1 TEXT, Formula2 TEXT, Formula3 TEXT, Formula4 TEXT, Formula5 TEXT, Formula6 TEXT, Formula7 TEXT, Formula8 TEXT);
INSERT INTO tbMain VALUES ('BM01', '1', 'Rectangular Section', '2', '2', 'Width', 'Height', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 'Area', 'Second Moment of Area', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, '2002,2002,2022,2032', 'Iput1*Iput2', 'Iput1*Iput2^3/12', NULL, NULL, NULL, NULL, NULL, NULL);
INSERT INTO tbMain VALUES ('BM00002', '1', 'Inclined Plane', '2', '2', 'Weight', 'Slope Angle', '0', '0', '0', '0', '0', '0', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 'Force Along Slope', 'Normal Force', '0', '0', '0', '0', '0', '0', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, '2011,2041,2011,2011,', 'Iput1*sin(Iput2)', 'Iput1*cos(Iput2)', NULL, NULL, NULL, NULL, NULL, NULL);
INSERT INTO tbMain VALUES ('HT001', '2', 'Charles''s Law', '3', '1', 'Volume V1', 'Temperature T1', 'Temperature T2', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 'Volume V2', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, '2051,1020,1020,2051', 'Iput1*Iput3/Iput2', NULL, NULL, NULL, NULL, NULL, NULL, NULL);
INSERT INTO tbMain VALUES ('CN00001', '21', 'Mass from Density', '2', '1', 'Density', 'Volume', '0', '0', '0', '0', '0', '0', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 'Mass', '0', '0', '0', '0', '0', '0', '0', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, '2061,2051,2071,', 'Iput1*Iput2', NULL, NULL, NULL, NULL, NULL, NULL, NULL);

-- Constant tables of the constants groups; type 'p' picks a layout by table name, 'v' the multi-value screen.
CREATE TABLE tbConstMenu (ID TEXT, Gid TEXT, formtitle TEXT, Category TEXT, tablename TEXT, Source TEXT, Remarks TEXT, type TEXT);
INSERT INTO tbConstMenu VALUES ('C01', '21', 'Emissivity of Surfaces', 'Heat', 'dbConstEmissivity', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C02', '21', 'Mechanical Properties of Metals (SI)', 'Materials', 'dbConstMech_Prop_Met_SI', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C03', '21', 'Pipe Sizes NPS / DN', 'Piping', 'dbConstNPS_DN', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C04', '21', 'Galvanic Series of Metals', 'Materials', 'dbConsGalv_Metals', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C05', '21', 'Aluminium Temper Designations', 'Materials', 'dbConstAlum_Temper', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C06', '21', 'Densities of Liquids', 'Fluids', 'dbConstDensLiquids', NULL, NULL, 'p');
INSERT INTO tbConstMenu VALUES ('C07', '21', 'Physical Constants', 'General', 'dbConstPhysical', NULL, NULL, 'v');

-- Units: factor is how many of the unit make one base unit of its property (an expression).
CREATE TABLE tbProperty (PropId TEXT, TypeName TEXT, Flag TEXT);
CREATE TABLE tbUserProperty (PropId TEXT, TypeName TEXT, Flag TEXT);
INSERT INTO tbProperty VALUES ('1001', 'Length', '0');
INSERT INTO tbProperty VALUES ('1002', 'Temperature', '0');
INSERT INTO tbProperty VALUES ('1003', 'Force', '0');
INSERT INTO tbProperty VALUES ('1004', 'Area', '0');
INSERT INTO tbProperty VALUES ('1005', 'Second Moment of Area', '0');
INSERT INTO tbProperty VALUES ('1006', 'Angle', '0');
INSERT INTO tbProperty VALUES ('1007', 'Volume', '0');
INSERT INTO tbProperty VALUES ('1008', 'Density', '0');
INSERT INTO tbProperty VALUES ('1009', 'Mass', '0');
CREATE TABLE tbUnits (UID TEXT, UName TEXT, Factor TEXT, PropID TEXT, Flag TEXT);
CREATE TABLE tbUserUnits (UID TEXT, UName TEXT, Factor TEXT, PropID TEXT, Flag TEXT);
INSERT INTO tbUnits VALUES ('2001', 'm', '1', '1001', '0');
INSERT INTO tbUnits VALUES ('2002', 'mm', '1000', '1001', '0');
INSERT INTO tbUnits VALUES ('2003', 'cm', '100', '1001', '0');
INSERT INTO tbUnits VALUES ('2004', 'ft', '1/0.3048', '1001', '0');
INSERT INTO tbUnits VALUES ('2005', 'in', '1/0.0254', '1001', '0');
INSERT INTO tbUnits VALUES ('1015', 'Celsius', '1', '1002', '0');
INSERT INTO tbUnits VALUES ('1017', 'Fahrenheit', '1', '1002', '0');
INSERT INTO tbUnits VALUES ('1020', 'Kelvin', '1', '1002', '0');
INSERT INTO tbUnits VALUES ('1021', 'Rankine', '1', '1002', '0');
INSERT INTO tbUnits VALUES ('2011', 'N', '1', '1003', '0');
INSERT INTO tbUnits VALUES ('2012', 'kN', '0.001', '1003', '0');
INSERT INTO tbUnits VALUES ('2013', 'lbf', '1/4.4482216', '1003', '0');
INSERT INTO tbUnits VALUES ('2021', 'm2', '1', '1004', '0');
INSERT INTO tbUnits VALUES ('2022', 'mm2', '1000000', '1004', '0');
INSERT INTO tbUnits VALUES ('2031', 'm4', '1', '1005', '0');
INSERT INTO tbUnits VALUES ('2032', 'mm4', '10^12', '1005', '0');
INSERT INTO tbUnits VALUES ('2041', 'grad', '1', '1006', '0');
INSERT INTO tbUnits VALUES ('2042', 'degree', '0.9', '1006', '0');
INSERT INTO tbUnits VALUES ('2043', 'radian', '3.14159265358979/200', '1006', '0');
INSERT INTO tbUnits VALUES ('2051', 'm3', '1', '1007', '0');
INSERT INTO tbUnits VALUES ('2052', 'litre', '1000', '1007', '0');
INSERT INTO tbUnits VALUES ('2061', 'kg/m3', '1', '1008', '0');
INSERT INTO tbUnits VALUES ('2062', 'g/cm3', '0.001', '1008', '0');
INSERT INTO tbUnits VALUES ('2063', 'lb/ft3', '0.062428', '1008', '0');
INSERT INTO tbUnits VALUES ('2071', 'kg', '1', '1009', '0');
INSERT INTO tbUnits VALUES ('2072', 'lb', '2.20462262', '1009', '0');

-- Each constant table: data rows, then a last row holding the column captions.
CREATE TABLE dbConstEmissivity (Surface TEXT, Emissivity TEXT);
INSERT INTO dbConstEmissivity VALUES ('Aluminium, polished', '0.05');
INSERT INTO dbConstEmissivity VALUES ('Aluminium, oxidized', '0.25');
INSERT INTO dbConstEmissivity VALUES ('Brick, red', '0.93');
INSERT INTO dbConstEmissivity VALUES ('Concrete', '0.85');
INSERT INTO dbConstEmissivity VALUES ('Copper, polished', '0.03');
INSERT INTO dbConstEmissivity VALUES ('Steel, oxidized', '0.79');
INSERT INTO dbConstEmissivity VALUES ('Water', '0.96');
INSERT INTO dbConstEmissivity VALUES ('Surface', 'Emissivity');
CREATE TABLE dbConstMech_Prop_Met_SI (Material TEXT, Type TEXT, Density TEXT, Modulus TEXT, Shear TEXT, Poisson TEXT, Yield TEXT, Tensile TEXT, Elongation TEXT, Hardness TEXT, Expansion TEXT, Conductivity TEXT, SpecificHeat TEXT, Melting TEXT, Resistivity TEXT, Fatigue TEXT);
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Aluminium', '6061-T6', '2700', '68.9', '26', '0.33', '276', '310', '12', '95', '23.6', '167', '896', '652', '39.9', '96.5');
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Aluminium', '2024-T3', '2780', '73.1', '28', '0.33', '345', '483', '18', '120', '23.2', '121', '875', '502', '58.2', '138');
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Steel', 'AISI 1020', '7870', '205', '80', '0.29', '350', '420', '15', '121', '11.7', '51.9', '486', '1515', '159', '195');
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Steel', 'AISI 4140', '7850', '205', '80', '0.29', '655', '1020', '18', '302', '12.2', '42.6', '473', '1416', '220', '510');
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Copper', 'C11000', '8890', '115', '44', '0.31', '69', '220', '45', '45', '17.0', '388', '385', '1083', '17.1', '76');
INSERT INTO dbConstMech_Prop_Met_SI VALUES ('Material', 'Type', 'Density (kg/m3)', 'Young''s Modulus (GPa)', 'Shear Modulus (GPa)', 'Poisson''s Ratio', 'Yield Strength (MPa)', 'Tensile Strength (MPa)', 'Elongation (%)', 'Hardness (HB)', 'Thermal Expansion (um/m K)', 'Thermal Conductivity (W/m K)', 'Specific Heat (J/kg K)', 'Melting Point (C)', 'Resistivity (nOhm m)', 'Fatigue Strength (MPa)');
CREATE TABLE dbConstNPS_DN (NPS TEXT, DN TEXT, OD TEXT, Wall TEXT);
INSERT INTO dbConstNPS_DN VALUES ('1/2', '15', '21.3', '2.77');
INSERT INTO dbConstNPS_DN VALUES ('3/4', '20', '26.7', '2.87');
INSERT INTO dbConstNPS_DN VALUES ('1', '25', '33.4', '3.38');
INSERT INTO dbConstNPS_DN VALUES ('1 1/2', '40', '48.3', '3.68');
INSERT INTO dbConstNPS_DN VALUES ('2', '50', '60.3', '3.91');
INSERT INTO dbConstNPS_DN VALUES ('3', '80', '88.9', '5.49');
INSERT INTO dbConstNPS_DN VALUES ('4', '100', '114.3', '6.02');
INSERT INTO dbConstNPS_DN VALUES ('NPS (in)', 'DN (mm)', 'Outside Diameter (mm)', 'Wall Sch 40 (mm)');
CREATE TABLE dbConsGalv_Metals (Metal TEXT);
INSERT INTO dbConsGalv_Metals VALUES ('Magnesium');
INSERT INTO dbConsGalv_Metals VALUES ('Zinc');
INSERT INTO dbConsGalv_Metals VALUES ('Aluminium');
INSERT INTO dbConsGalv_Metals VALUES ('Mild steel');
INSERT INTO dbConsGalv_Metals VALUES ('Lead');
INSERT INTO dbConsGalv_Metals VALUES ('Brass');
INSERT INTO dbConsGalv_Metals VALUES ('Copper');
INSERT INTO dbConsGalv_Metals VALUES ('Stainless steel');
INSERT INTO dbConsGalv_Metals VALUES ('Gold');
INSERT INTO dbConsGalv_Metals VALUES ('Metal');
CREATE TABLE dbConstAlum_Temper (Temper TEXT, Description TEXT);
INSERT INTO dbConstAlum_Temper VALUES ('O', 'Annealed');
INSERT INTO dbConstAlum_Temper VALUES ('H1x', 'Strain-hardened only');
INSERT INTO dbConstAlum_Temper VALUES ('T4', 'Solution heat-treated and naturally aged');
INSERT INTO dbConstAlum_Temper VALUES ('T6', 'Solution heat-treated and artificially aged');
INSERT INTO dbConstAlum_Temper VALUES ('Temper', 'Description');
CREATE TABLE dbConstDensLiquids (Liquid TEXT, Density TEXT, Temperature TEXT);
INSERT INTO dbConstDensLiquids VALUES ('Water', '998', '20');
INSERT INTO dbConstDensLiquids VALUES ('Seawater', '1025', '15');
INSERT INTO dbConstDensLiquids VALUES ('Ethanol', '789', '20');
INSERT INTO dbConstDensLiquids VALUES ('Gasoline', '737', '15');
INSERT INTO dbConstDensLiquids VALUES ('Diesel', '850', '15');
INSERT INTO dbConstDensLiquids VALUES ('Glycerine', '1261', '20');
INSERT INTO dbConstDensLiquids VALUES ('Mercury', '13546', '20');
INSERT INTO dbConstDensLiquids VALUES ('Liquid', 'Density (kg/m3)', 'Temperature (C)');
CREATE TABLE dbConstPhysical (Constant TEXT, Symbol TEXT, Value TEXT, Unit TEXT);
INSERT INTO dbConstPhysical VALUES ('Standard gravity', 'g', '9.80665', 'm/s2');
INSERT INTO dbConstPhysical VALUES ('Standard atmosphere', 'atm', '101325', 'Pa');
INSERT INTO dbConstPhysical VALUES ('Gas constant', 'R', '8.314462', 'J/mol K');
INSERT INTO dbConstPhysical VALUES ('Stefan-Boltzmann constant', 'sigma', '5.670374E-08', 'W/m2 K4');
INSERT INTO dbConstPhysical VALUES ('Speed of light', 'c', '299792458', 'm/s');
INSERT INTO dbConstPhysical VALUES ('Avogadro constant', 'NA', '6.02214076E+23', '1/mol');
INSERT INTO dbConstPhysical VALUES ('Constant', 'Symbol', 'Value', 'Unit');
