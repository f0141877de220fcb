-- Schema and seed data of the substance database that HauptForm.LoadDatabases reads. The start
-- command (run.sh) creates the database from this file when there is none yet. Substance names and
-- values are made up for trying the program out; they are not real residue data.
CREATE TABLE Substances (Name TEXT NOT NULL);
INSERT INTO Substances VALUES ('Substance A'), ('Substance B'), ('Substance C');

-- First row common carp, second row rainbow trout (% of dry matter).
CREATE TABLE Species (Name TEXT NOT NULL, Target_Lipid REAL NOT NULL, Target_Protein REAL NOT NULL);
INSERT INTO Species VALUES ('Common carp', 7, 32), ('Rainbow trout', 18, 42);

-- Lipid and protein in % of dry matter, dry matter in %, caps in % of the diet. For every
-- substance i (in the order of Substances, from 0): ResidueInputValue_i, the residue input type
-- (0 STMR-P, 1 STMR, 2 MRL, 3 HR-P, 4 HR), and ResidueValue_i in mg/kg.
CREATE TABLE Feedstuff (Category TEXT NOT NULL, Crop TEXT NOT NULL, Commodity TEXT NOT NULL, Description TEXT NOT NULL,
  Lipid_content REAL NOT NULL, Protein_content REAL NOT NULL, Dry_matter_content REAL NOT NULL, Max_carp REAL NOT NULL, Max_trout REAL NOT NULL,
  ResidueInputValue_0 INTEGER NOT NULL, ResidueValue_0 REAL NOT NULL,
  ResidueInputValue_1 INTEGER NOT NULL, ResidueValue_1 REAL NOT NULL,
  ResidueInputValue_2 INTEGER NOT NULL, ResidueValue_2 REAL NOT NULL);
INSERT INTO Feedstuff VALUES
  ('Cereals', 'Wheat', 'grain', 'Whole wheat grain, ground.', 2.0, 13.0, 88, 40, 20, 1, 0.50, 2, 0.02, 0, 0),
  ('Cereals', 'Maize', 'grain', 'Whole maize grain, ground.', 4.5, 9.5, 88, 40, 20, 1, 0.30, 0, 0, 4, 0.80),
  ('Cereals', 'Barley', 'grain', 'Whole barley grain, ground.', 2.2, 12.0, 88, 30, 15, 2, 1.00, 1, 0.05, 0, 0),
  ('Oilseeds', 'Soybean', 'meal', 'Meal left after pressing the oil from soybeans.', 2.0, 50.0, 89, 30, 25, 0, 0.20, 3, 0.40, 1, 0.10),
  ('Oilseeds', 'Rapeseed', 'meal', 'Meal left after pressing the oil from rapeseed.', 3.0, 38.0, 89, 20, 15, 3, 0.60, 0, 0, 2, 0.30),
  ('Oilseeds', 'Rapeseed', 'oil', 'Oil pressed from rapeseed.', 99.0, 0, 100, 5, 10, 0, 0, 0, 0.10, 3, 1.50),
  ('Pulses', 'Pea', 'dry seed', 'Dry field peas, ground.', 1.5, 24.0, 88, 25, 15, 4, 0.15, 2, 0.20, 1, 0),
  ('Cereals', 'Rice', 'bran', 'Bran from polishing rice.', 15.0, 14.0, 90, 15, 10, 2, 0, 4, 0.70, 1, 0.40),
  ('Forage', 'Alfalfa', 'meal', 'Dried and ground alfalfa.', 3.0, 18.0, 89, 10, 5, 2, 2.00, 1, 0, 4, 0.25);

-- Components without residues, added to every optimization.
CREATE TABLE UnloadedFeedcomponents (Category TEXT NOT NULL, Name TEXT NOT NULL, Commodity TEXT NOT NULL,
  Lipid_Content REAL NOT NULL, Protein_Content REAL NOT NULL, Max_carp REAL NOT NULL, Max_trout REAL NOT NULL);
INSERT INTO UnloadedFeedcomponents VALUES
  ('Animal products', 'Fish', 'meal', 10.0, 70.0, 30, 60),
  ('Animal products', 'Fish', 'oil', 99.0, 0, 5, 20);

-- Copies that Program > restore original data base puts back.
CREATE TABLE Substances_original AS SELECT * FROM Substances;
CREATE TABLE Feedstuff_original AS SELECT * FROM Feedstuff;
