-- The data file ICD10_CM.mdb: a SQLite database made at build time by sqlite3 from this script.
-- A small sample of ICD-10-CM, written by hand. Text compares without regard to case, as in Jet.
CREATE TABLE ICD10_desc (code TEXT COLLATE NOCASE PRIMARY KEY, engdesc TEXT COLLATE NOCASE,
  chtdesc TEXT COLLATE NOCASE, Includes TEXT COLLATE NOCASE, Excludes1 TEXT COLLATE NOCASE,
  Excludes2 TEXT COLLATE NOCASE, Flag YESNO NOT NULL DEFAULT 0,
  other1 TEXT COLLATE NOCASE, other2 TEXT COLLATE NOCASE, other3 TEXT COLLATE NOCASE,
  other4 TEXT COLLATE NOCASE, other5 TEXT COLLATE NOCASE, other6 TEXT COLLATE NOCASE,
  other7 TEXT COLLATE NOCASE, other8 TEXT COLLATE NOCASE, other9 TEXT COLLATE NOCASE,
  other10 TEXT COLLATE NOCASE, other11 TEXT COLLATE NOCASE, other12 TEXT COLLATE NOCASE,
  other13 TEXT COLLATE NOCASE, other14 TEXT COLLATE NOCASE, other15 TEXT COLLATE NOCASE,
  other16 TEXT COLLATE NOCASE, CC_MCC TEXT COLLATE NOCASE);
CREATE TABLE ICD10_idx (serial INTEGER PRIMARY KEY, name TEXT COLLATE NOCASE,
  icdcode TEXT COLLATE NOCASE, parentid INTEGER, level INTEGER, memo TEXT COLLATE NOCASE);
CREATE TABLE ICD10_eidx (serial INTEGER PRIMARY KEY, name TEXT COLLATE NOCASE,
  icdcode TEXT COLLATE NOCASE, parentid INTEGER, level INTEGER, memo TEXT COLLATE NOCASE);
CREATE TABLE ICD10_neo_index (name TEXT COLLATE NOCASE, Parentid TEXT COLLATE NOCASE, SortID INTEGER);
CREATE TABLE ICD10_neo (pkey INTEGER PRIMARY KEY, name TEXT COLLATE NOCASE, parentname TEXT COLLATE NOCASE,
  Malignant_Primary TEXT COLLATE NOCASE, Malignant_Secondary TEXT COLLATE NOCASE,
  "Malignant_Ca in situ" TEXT COLLATE NOCASE, Benign TEXT COLLATE NOCASE,
  Uncertain_Behavior TEXT COLLATE NOCASE, Unspecified TEXT COLLATE NOCASE);
CREATE TABLE ICD10_drug_index (substance TEXT COLLATE NOCASE, Parentid TEXT COLLATE NOCASE, SortID INTEGER);
CREATE TABLE ICD10_drug (pkey INTEGER PRIMARY KEY, Substance TEXT COLLATE NOCASE, parentname TEXT COLLATE NOCASE,
  unintentional TEXT COLLATE NOCASE, "self-harm" TEXT COLLATE NOCASE, Assault TEXT COLLATE NOCASE,
  Undetermined TEXT COLLATE NOCASE, effect TEXT COLLATE NOCASE, Underdosing TEXT COLLATE NOCASE);
CREATE TABLE ICD10_CM_desc (code TEXT COLLATE NOCASE, eng_des TEXT COLLATE NOCASE, eng TEXT COLLATE NOCASE,
  dept TEXT COLLATE NOCASE, Sub_Dept TEXT COLLATE NOCASE);
CREATE TABLE ICD10_CM_desc_2 (code TEXT COLLATE NOCASE, eng TEXT COLLATE NOCASE, icd9 TEXT COLLATE NOCASE,
  dept TEXT COLLATE NOCASE, Sub_Dept TEXT COLLATE NOCASE);

INSERT INTO ICD10_desc (code, engdesc, Flag, Includes, Excludes1, Excludes2, other1, other2, other3, CC_MCC) VALUES
('E11', 'Type 2 diabetes mellitus', 0, 'diabetes (mellitus) due to insulin secretory defect; diabetes NOS; insulin resistant diabetes (mellitus)',
 'diabetes mellitus due to underlying condition (E08.-); drug or chemical induced diabetes mellitus (E09.-); gestational diabetes (O24.4-); neonatal diabetes mellitus (P70.2); postpancreatectomy diabetes mellitus (E13.-); postprocedural diabetes mellitus (E13.-); secondary diabetes mellitus NEC (E13.-); type 1 diabetes mellitus (E10.-)',
 NULL, 'Use additional code to identify control using:', '|insulin (Z79.4)', '|oral antidiabetic drugs (Z79.84)', NULL),
('E11.0', 'Type 2 diabetes mellitus with hyperosmolarity', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.00', 'Type 2 diabetes mellitus with hyperosmolarity without nonketotic hyperglycemic-hyperosmolar coma (NKHHC)', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('E11.01', 'Type 2 diabetes mellitus with hyperosmolarity with coma', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'MCC'),
('E11.6', 'Type 2 diabetes mellitus with other specified complications', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.64', 'Type 2 diabetes mellitus with hypoglycemia', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.641', 'Type 2 diabetes mellitus with hypoglycemia with coma', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.649', 'Type 2 diabetes mellitus with hypoglycemia without coma', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.65', 'Type 2 diabetes mellitus with hyperglycemia', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('E11.69', 'Type 2 diabetes mellitus with other specified complication', 1, NULL, NULL, NULL, 'Use additional code to identify complication', NULL, NULL, NULL),
('E11.9', 'Type 2 diabetes mellitus without complications', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45', 'Asthma', 0, 'allergic (predominantly) asthma; allergic bronchitis NOS; allergic rhinitis with asthma; atopic asthma; extrinsic allergic asthma; hay fever with asthma; idiosyncratic asthma; intrinsic nonallergic asthma; nonallergic asthma',
 'detergent asthma (J69.8); eosinophilic asthma (J82); lung diseases due to external agents (J60-J70); miner''s asthma (J60); wheezing NOS (R06.2); wood asthma (J67.8)',
 'asthma with chronic obstructive pulmonary disease (J44.9); chronic asthmatic (obstructive) bronchitis (J44.9); chronic obstructive asthma (J44.9)',
 'Use additional code to identify:', '|exposure to environmental tobacco smoke (Z77.22)', '|tobacco dependence (F17.-)', NULL),
('J45.2', 'Mild intermittent asthma', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45.20', 'Mild intermittent asthma, uncomplicated', 1, 'Mild intermittent asthma NOS', NULL, NULL, NULL, NULL, NULL, NULL),
('J45.21', 'Mild intermittent asthma with (acute) exacerbation', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45.22', 'Mild intermittent asthma with status asthmaticus', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('J45.9', 'Other and unspecified asthma', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45.90', 'Unspecified asthma', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45.901', 'Unspecified asthma with (acute) exacerbation', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J45.902', 'Unspecified asthma with status asthmaticus', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('J45.909', 'Unspecified asthma, uncomplicated', 1, 'Asthma NOS', NULL, NULL, NULL, NULL, NULL, NULL),
('R73', 'Elevated blood glucose level', 0, NULL, 'diabetes mellitus (E08-E13); neonatal disorders (P70.0-P70.2)', NULL, NULL, NULL, NULL, NULL),
('R73.9', 'Hyperglycemia, unspecified', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34', 'Malignant neoplasm of bronchus and lung', 0, NULL, NULL, NULL, 'Use additional code to identify:', '|exposure to environmental tobacco smoke (Z77.22)', NULL, NULL),
('C34.1', 'Malignant neoplasm of upper lobe, bronchus or lung', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.10', 'Malignant neoplasm of upper lobe, unspecified bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.11', 'Malignant neoplasm of upper lobe, right bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.12', 'Malignant neoplasm of upper lobe, left bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.9', 'Malignant neoplasm of unspecified part of bronchus or lung', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.90', 'Malignant neoplasm of unspecified part of unspecified bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.91', 'Malignant neoplasm of unspecified part of right bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C34.92', 'Malignant neoplasm of unspecified part of left bronchus or lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C78.0', 'Secondary malignant neoplasm of lung', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C78.00', 'Secondary malignant neoplasm of unspecified lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('C78.01', 'Secondary malignant neoplasm of right lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('D02.2', 'Carcinoma in situ of bronchus and lung', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('D02.20', 'Carcinoma in situ of unspecified bronchus and lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('D14.3', 'Benign neoplasm of bronchus and lung', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('D14.30', 'Benign neoplasm of unspecified bronchus and lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('D38.1', 'Neoplasm of uncertain behavior of trachea, bronchus and lung', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('D49.1', 'Neoplasm of unspecified behavior of respiratory system', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C76.2', 'Malignant neoplasm of abdomen', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('C79.89', 'Secondary malignant neoplasm of other specified sites', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('D36.7', 'Benign neoplasm of other specified sites', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39', 'Poisoning by, adverse effect of and underdosing of nonopioid analgesics, antipyretics and antirheumatics', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.0', 'Poisoning by, adverse effect of and underdosing of salicylates', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.01', 'Poisoning by, adverse effect of and underdosing of aspirin', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.011', 'Poisoning by aspirin, accidental (unintentional)', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.011A', 'Poisoning by aspirin, accidental (unintentional), initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.011D', 'Poisoning by aspirin, accidental (unintentional), subsequent encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.012', 'Poisoning by aspirin, intentional self-harm', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.012A', 'Poisoning by aspirin, intentional self-harm, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.015', 'Adverse effect of aspirin', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.015A', 'Adverse effect of aspirin, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1', 'Poisoning by, adverse effect of and underdosing of 4-Aminophenol derivatives', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X1', 'Poisoning by 4-Aminophenol derivatives, accidental (unintentional)', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X1A', 'Poisoning by 4-Aminophenol derivatives, accidental (unintentional), initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X1D', 'Poisoning by 4-Aminophenol derivatives, accidental (unintentional), subsequent encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X1S', 'Poisoning by 4-Aminophenol derivatives, accidental (unintentional), sequela', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X2', 'Poisoning by 4-Aminophenol derivatives, intentional self-harm', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X2A', 'Poisoning by 4-Aminophenol derivatives, intentional self-harm, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X5', 'Adverse effect of 4-Aminophenol derivatives', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T39.1X5A', 'Adverse effect of 4-Aminophenol derivatives, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T17', 'Foreign body in respiratory tract', 0, NULL, NULL, NULL, 'The appropriate 7th character is to be added to each code from category T17', NULL, NULL, NULL),
('T17.0', 'Foreign body in nasal sinus', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T17.0XXA', 'Foreign body in nasal sinus, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T18', 'Foreign body in alimentary tract', 0, NULL, 'foreign body in pharynx (T17.2-)', NULL, 'The appropriate 7th character is to be added to each code from category T18', NULL, NULL, NULL),
('T18.0', 'Foreign body in mouth', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('T18.0XXA', 'Foreign body in mouth, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('V89', 'Motor- or nonmotor-vehicle accident, type of vehicle unspecified', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('V89.9', 'Person injured in unspecified vehicle accident', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('V89.9XXA', 'Person injured in unspecified vehicle accident, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W18.09', 'Striking against other object with subsequent fall', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W18.09XA', 'Striking against other object with subsequent fall, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W22.0', 'Striking against stationary object', 0, NULL, 'striking against stationary sports equipment (W21.8)', NULL, NULL, NULL, NULL, NULL),
('W22.01', 'Walked into wall', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W22.01XA', 'Walked into wall, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W22.03', 'Walked into furniture', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('W22.03XA', 'Walked into furniture, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('X58', 'Exposure to other specified factors', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('X58.XXXA', 'Exposure to other specified factors, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('X31', 'Exposure to excessive natural cold', 0, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('X31.XXXA', 'Exposure to excessive natural cold, initial encounter', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('I10', 'Essential (primary) hypertension', 1, 'high blood pressure; hypertension (arterial) (benign) (essential) (malignant) (primary) (systemic)', 'hypertensive disease complicating pregnancy, childbirth and the puerperium (O10-O11, O13-O16)', 'essential (primary) hypertension involving vessels of brain (I60-I69); essential (primary) hypertension involving vessels of eye (H35.0-)', NULL, NULL, NULL, NULL),
('I11.9', 'Hypertensive heart disease without heart failure', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J06.9', 'Acute upper respiratory infection, unspecified', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('J18.9', 'Pneumonia, unspecified organism', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'CC'),
('I21.4', 'Non-ST elevation (NSTEMI) myocardial infarction', 1, NULL, NULL, NULL, NULL, NULL, NULL, 'MCC'),
('K35.80', 'Unspecified acute appendicitis', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL),
('K80.20', 'Calculus of gallbladder without cholecystitis without obstruction', 1, NULL, NULL, NULL, NULL, NULL, NULL, NULL);

-- Index to Diseases and Injuries: level 0 terms hang under their letter, parentid 0.
INSERT INTO ICD10_idx (serial, name, icdcode, parentid, level, memo) VALUES
(1, 'Asthma, asthmatic (bronchial) (catarrh) (spasmodic)', 'J45.909', 0, 0, 'Asthma, asthmatic (bronchial) (catarrh) (spasmodic)'),
(2, 'mild intermittent', 'J45.20', 1, 1, 'Asthma, asthmatic mild intermittent'),
(3, 'with', NULL, 2, 2, 'Asthma, asthmatic mild intermittent with'),
(4, 'exacerbation (acute)', 'J45.21', 3, 3, 'Asthma, asthmatic mild intermittent with exacerbation (acute)'),
(5, 'status asthmaticus', 'J45.22', 3, 3, 'Asthma, asthmatic mild intermittent with status asthmaticus'),
(6, 'with', NULL, 1, 1, 'Asthma, asthmatic with'),
(7, 'exacerbation (acute)', 'J45.901', 6, 2, 'Asthma, asthmatic with exacerbation (acute)'),
(8, 'status asthmaticus', 'J45.902', 6, 2, 'Asthma, asthmatic with status asthmaticus'),
(9, 'Diabetes, diabetic (mellitus) (sugar)', 'E11.9', 0, 0, 'Diabetes, diabetic (mellitus) (sugar)'),
(10, 'type 2', 'E11.9', 9, 1, 'Diabetes, diabetic type 2'),
(11, 'with', NULL, 10, 2, 'Diabetes, diabetic type 2 with'),
(12, 'hyperglycemia', 'E11.65', 11, 3, 'Diabetes, diabetic type 2 with hyperglycemia'),
(13, 'hyperosmolarity', 'E11.00', 11, 3, 'Diabetes, diabetic type 2 with hyperosmolarity'),
(14, 'with coma', 'E11.01', 13, 4, 'Diabetes, diabetic type 2 with hyperosmolarity with coma'),
(15, 'hypoglycemia', 'E11.64-', 11, 3, 'Diabetes, diabetic type 2 with hypoglycemia'),
(16, 'with coma', 'E11.641', 15, 4, 'Diabetes, diabetic type 2 with hypoglycemia with coma'),
(17, 'without coma', 'E11.649', 15, 4, 'Diabetes, diabetic type 2 with hypoglycemia without coma'),
(18, 'Hyperglycemia, hyperglycemic (transient)', 'R73.9', 0, 0, 'Hyperglycemia, hyperglycemic (transient)'),
(19, 'Hypertension, hypertensive (accelerated) (benign) (essential) (idiopathic) (malignant) (systemic)', 'I10', 0, 0, 'Hypertension, hypertensive (accelerated) (benign) (essential) (idiopathic) (malignant) (systemic)'),
(20, char(160) || 'with' || char(160) || 'heart involvement', 'I11.9', 19, 1, 'Hypertension, hypertensive with heart involvement');

-- Index to External Causes.
INSERT INTO ICD10_eidx (serial, name, icdcode, parentid, level, memo) VALUES
(1, 'Accident (to)', 'X58', 0, 0, 'Accident (to)'),
(2, 'transport (type of vehicle)', 'V89.9', 1, 1, 'Accident transport (type of vehicle)'),
(3, 'caused by, due to', NULL, 1, 1, 'Accident caused by, due to'),
(4, 'cold, excessive', 'X31', 3, 2, 'Accident caused by, due to cold, excessive'),
(5, 'Foreign body', NULL, 0, 0, 'Foreign body'),
(6, 'aspiration', 'T17 and T18', 5, 1, 'Foreign body aspiration'),
(7, 'Walked into stationary object (any)', 'W22.0', 0, 0, 'Walked into stationary object (any)'),
(8, 'with', NULL, 7, 1, 'Walked into stationary object with'),
(9, 'subsequent fall', 'W18.09', 8, 2, 'Walked into stationary object with subsequent fall'),
(10, 'furniture', 'W22.03', 7, 1, 'Walked into stationary object furniture'),
(11, 'wall', 'W22.01', 7, 1, 'Walked into stationary object wall'),
-- An entry whose parent row is there but whose grandparent row (99) is not.
(12, 'natural', NULL, 99, 1, 'Exposure natural'),
(13, 'cold, excessive', 'X31', 12, 2, 'Exposure natural cold, excessive');

INSERT INTO ICD10_neo_index (name, Parentid, SortID) VALUES
('Abdomen, abdominal', 'A', 1),
('Acoustic nerve', 'A', 2),
('Lung', 'L', 2),
('Lip', 'L', 1);

INSERT INTO ICD10_neo (pkey, name, parentname, Malignant_Primary, Malignant_Secondary, "Malignant_Ca in situ", Benign, Uncertain_Behavior, Unspecified) VALUES
(1, 'Abdomen, abdominal', NULL, 'C76.2', 'C79.89', 'D09.8', 'D36.7', 'D48.7', 'D49.89'),
(6, 'Acoustic nerve', NULL, 'C72.4-', 'C79.49', '-', 'D33.3', 'D43.3', 'D49.7'),
(2, 'Lip', NULL, 'C00.9', 'C79.89', 'D00.01', 'D10.0', 'D37.01', 'D49.0'),
(3, 'Lung', NULL, 'C34.9-', 'C78.0-', 'D02.2-', 'D14.3-', 'D38.1', 'D49.1'),
(4, 'upper lobe', 'Lung', 'C34.1-', 'C78.0-', 'D02.2-', 'D14.3-', 'D38.1', 'D49.1'),
(5, 'main bronchus', 'Lung', 'C34.0-', 'C78.0-', 'D02.2-', 'D14.3-', 'D38.1', 'D49.1');

INSERT INTO ICD10_drug_index (substance, Parentid, SortID) VALUES
('4-Aminophenol derivatives', '4', 1),
('Acetaminophen', 'A', 2),
('Acetylsalicylic acid (salts)', 'A', 10),
('Aspirin', 'A', 9);

INSERT INTO ICD10_drug (pkey, Substance, parentname, unintentional, "self-harm", Assault, Undetermined, effect, Underdosing) VALUES
(1, '4-Aminophenol derivatives', NULL, 'T39.1X1-', 'T39.1X2-', 'T39.1X3-', 'T39.1X4-', 'T39.1X5-', 'T39.1X6-'),
(2, 'Acetaminophen', NULL, 'T39.1X1-', 'T39.1X2-', 'T39.1X3-', 'T39.1X4-', 'T39.1X5-', 'T39.1X6-'),
(3, 'Acetylsalicylic acid (salts)', NULL, 'T39.011-', 'T39.012-', 'T39.013-', 'T39.014-', 'T39.015-', 'T39.016-'),
(4, 'enteric coated', 'Acetylsalicylic acid (salts)', 'T39.011-', 'T39.012-', 'T39.013-', 'T39.014-', 'T39.015-', 'T39.016-'),
(5, 'Aspirin', NULL, 'T39.011-', 'T39.012-', 'T39.013-', 'T39.014-', 'T39.015-', 'T39.016-');

-- Common diagnoses: inpatient (住院) and outpatient (門診).
INSERT INTO ICD10_CM_desc (code, eng_des, eng, dept, Sub_Dept) VALUES
('I21.4', 'Non-ST elevation (NSTEMI) myocardial infarction', 'Acute myocardial infarction', '內科', '心臟內科'),
('I10', 'Essential (primary) hypertension', 'Hypertension', '內科', '心臟內科'),
('J18.9', 'Pneumonia, unspecified organism', 'Pneumonia', '內科', '胸腔內科'),
('J45.901', 'Unspecified asthma with (acute) exacerbation', 'Asthma attack', '內科', '胸腔內科'),
('K35.80', 'Unspecified acute appendicitis', 'Acute appendicitis', '外科', '一般外科'),
('K80.20', 'Calculus of gallbladder without cholecystitis without obstruction', 'Cholelithiasis', '外科', '一般外科');

INSERT INTO ICD10_CM_desc_2 (code, eng, icd9, dept, Sub_Dept) VALUES
('I10', 'Essential (primary) hypertension', '401.9', '內科', '心臟內科'),
('E11.9', 'Type 2 diabetes mellitus without complications', '250.00', '內科', '新陳代謝科'),
('E11.65', 'Type 2 diabetes mellitus with hyperglycemia', '250.00', '內科', '新陳代謝科'),
('J45.909', 'Unspecified asthma, uncomplicated', '493.90', '內科', '胸腔內科'),
('J06.9', 'Acute upper respiratory infection, unspecified', '465.9', '家醫科', '家醫科'),
('I10', 'Essential (primary) hypertension', '401.9', '家醫科', '家醫科');
