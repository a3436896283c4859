-- Schema and seed of the local database (Data\db.mdb). The OleDb stand-in builds the file from this script when it is missing.
-- Dates are stored as 'yyyy-MM-dd HH:mm:ss'. Booleans are 0/1.

CREATE TABLE ProfilesFolders (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '');
CREATE TABLE Profiles (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', BirthDate DATETIME NOT NULL,
  Gender INTEGER NOT NULL DEFAULT 1, Folder INTEGER NOT NULL DEFAULT 1, Description TEXT NOT NULL DEFAULT '',
  AlerterVisible BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE Combinations (ID INTEGER PRIMARY KEY AUTOINCREMENT, Type INTEGER NOT NULL DEFAULT 1);
CREATE TABLE CombinationsCycles (Combination INTEGER NOT NULL, Cycle INTEGER NOT NULL);
CREATE TABLE Cycles (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Type INTEGER NOT NULL DEFAULT 4,
  Period INTEGER NOT NULL DEFAULT 0, Combination INTEGER NOT NULL DEFAULT 0, Description TEXT NOT NULL DEFAULT '',
  Color INTEGER NOT NULL DEFAULT -16776961, AlerterVisible BOOLEAN NOT NULL DEFAULT 0, Areas TEXT NOT NULL DEFAULT '',
  Activities TEXT NOT NULL DEFAULT '');
CREATE TABLE ActivitiesFolders (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '');
CREATE TABLE Activities (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Description TEXT NOT NULL DEFAULT '',
  Folder INTEGER NOT NULL DEFAULT 1, Visible BOOLEAN NOT NULL DEFAULT 1, AlerterVisible BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE ActivitiesRanges (ID INTEGER PRIMARY KEY AUTOINCREMENT, Activity INTEGER NOT NULL, Cycle INTEGER NOT NULL,
  Min INTEGER NOT NULL DEFAULT -100, Max INTEGER NOT NULL DEFAULT 100);
CREATE TABLE MoonPhases (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Description TEXT NOT NULL DEFAULT '',
  DescriptionEx TEXT NOT NULL DEFAULT '');
CREATE TABLE SunZodiacSigns (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Description TEXT NOT NULL DEFAULT '',
  DescriptionMale TEXT NOT NULL DEFAULT '', DescriptionFemale TEXT NOT NULL DEFAULT '', StartMonth INTEGER NOT NULL,
  StartDay INTEGER NOT NULL, EndMonth INTEGER NOT NULL, EndDay INTEGER NOT NULL, Color INTEGER NOT NULL DEFAULT -16777216,
  Planet TEXT NOT NULL DEFAULT '', Likes TEXT NOT NULL DEFAULT '', Dislikes TEXT NOT NULL DEFAULT '',
  Characteristics TEXT NOT NULL DEFAULT '', Triplicity INTEGER NOT NULL DEFAULT 0);
-- Day, WeekDay (1 = Monday ... 7 = Sunday), Week (0 = last, n = nth), Month, Year: NULL matches any.
CREATE TABLE Holidays (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Day INTEGER, WeekDay INTEGER,
  Week INTEGER, Month INTEGER, Year INTEGER, RegionCode TEXT NOT NULL DEFAULT '*', Description TEXT NOT NULL DEFAULT '');
CREATE TABLE CustomDays (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL DEFAULT '', Day INTEGER, WeekDay INTEGER,
  Week INTEGER, Month INTEGER, Year INTEGER);
CREATE TABLE Journal (ID INTEGER PRIMARY KEY AUTOINCREMENT, Date DATETIME NOT NULL, ProfileID INTEGER NOT NULL,
  CycleID INTEGER NOT NULL, ValueReal DOUBLE, ValuePrediction DOUBLE, Text TEXT);
CREATE TABLE Tips (ID INTEGER PRIMARY KEY AUTOINCREMENT, key TEXT NOT NULL DEFAULT '', page INTEGER NOT NULL DEFAULT 1,
  title TEXT NOT NULL DEFAULT '');
CREATE TABLE HelpStrings (Key TEXT NOT NULL DEFAULT '', Text TEXT NOT NULL DEFAULT '');
CREATE TABLE Tooltips (Folder_Key TEXT NOT NULL DEFAULT '', Name TEXT NOT NULL DEFAULT '', Description TEXT NOT NULL DEFAULT '');

INSERT INTO ProfilesFolders (ID, Name) VALUES (1, 'Favorites');
-- ID 25 is the default of My.Settings.MainProfileID.
INSERT INTO Profiles (ID, Name, BirthDate, Gender, Folder, Description, AlerterVisible)
  VALUES (25, 'Alex Morgan', '1980-06-15 00:00:00', 1, 1, 'Main profile.', 0);

-- Combined cycles average two base cycles (Cycles.ID values).
INSERT INTO Combinations (ID, Type) VALUES (1, 1), (2, 1), (3, 1), (4, 1), (5, 1), (6, 1);
INSERT INTO CombinationsCycles (Combination, Cycle) VALUES (1, 1), (1, 2), (2, 1), (2, 3), (3, 2), (3, 3),
  (4, 1), (4, 4), (5, 2), (5, 4), (6, 3), (6, 4);

-- Rows come back in ID order: LoadCycles sets keys 0 and 1 to 23 and 28 days. Periods are seconds.
-- Type: 1 Primary, 2 Secondary, 3 I-Ching, 6 Intuitive Patterns.
INSERT INTO Cycles (ID, Name, Type, Period, Combination, Description, Color, AlerterVisible, Areas, Activities) VALUES
  (1, 'Physical', 1, 1987200, 0, 'Body, strength and health.', -2354116, 0, 'strength,stamina,coordination', 'sports,physical work'),
  (2, 'Emotional', 1, 2419200, 0, 'Mood and feelings.', -14513374, 0, 'mood,sensitivity,creativity', 'dating,arguing'),
  (3, 'Intellectual', 1, 2851200, 0, 'Thinking and memory.', -14787896, 0, 'memory,logic,alertness', 'studying,exams'),
  (4, 'Intuitive', 1, 3283200, 0, 'Hunches and instinct.', -8388448, 0, 'intuition,perception', 'guessing,deciding'),
  (5, 'Passion', 2, 0, 1, 'Physical and emotional together.', -29696, 0, 'drive,energy', 'competing,romance'),
  (6, 'Mastery', 2, 0, 2, 'Physical and intellectual together.', -16744320, 0, 'skill,focus', 'training,crafts'),
  (7, 'Wisdom', 2, 0, 3, 'Emotional and intellectual together.', -7650029, 0, 'judgment,insight', 'advising,planning'),
  (8, 'Aesthetic', 3, 3715200, 0, 'Sense of beauty.', -2448096, 0, 'taste,harmony', 'art,design'),
  (9, 'Awareness', 3, 4147200, 0, 'Self-knowledge.', -2396013, 0, 'awareness,calm', 'reflection,meditation'),
  (10, 'Spiritual', 3, 4579200, 0, 'Inner life.', -16777088, 0, 'faith,peace', 'prayer,retreat'),
  (15, 'Perception', 6, 0, 4, 'Physical and intuitive together.', -8355840, 0, 'observation,reflexes', 'driving,searching'),
  (16, 'Psychic', 6, 0, 5, 'Emotional and intuitive together.', -5103070, 0, 'empathy,premonition', 'counseling,listening'),
  (17, 'Success', 6, 0, 6, 'Intellectual and intuitive together.', -9807155, 0, 'ambition,opportunity', 'business,negotiating');
-- IDs up to 19 are built in: new cycles start at 20.
UPDATE sqlite_sequence SET seq = 19 WHERE name = 'Cycles';

INSERT INTO ActivitiesFolders (ID, Name) VALUES (1, 'General');
UPDATE sqlite_sequence SET seq = 5 WHERE name = 'ActivitiesFolders';
INSERT INTO Activities (ID, Name, Description, Folder, Visible, AlerterVisible) VALUES
  (1, 'Sports', 'Games and exercise.', 1, 1, 0),
  (5, 'Negotiating', 'Talks and deals.', 1, 1, 0);
INSERT INTO ActivitiesRanges (Activity, Cycle, Min, Max) VALUES (1, 1, 5, 100), (1, 2, 5, 100), (5, 2, -50, 50), (5, 3, -50, 50);

INSERT INTO MoonPhases (ID, Name, Description, DescriptionEx) VALUES
  (1, 'New Moon', 'The moon is dark.', 'A time for new starts.'),
  (2, 'Waxing Crescent', 'A thin light grows.', 'A time to gather strength.'),
  (3, 'First Quarter', 'Half the moon is lit and growing.', 'A time to act.'),
  (4, 'Waxing Gibbous', 'Most of the moon is lit and growing.', 'A time to refine.'),
  (5, 'Full Moon', 'The moon is fully lit.', 'A time of high energy.'),
  (6, 'Waning Gibbous', 'The light starts to shrink.', 'A time to share.'),
  (7, 'Last Quarter', 'Half the moon is lit and shrinking.', 'A time to let go.'),
  (8, 'Waning Crescent', 'A thin light fades.', 'A time to rest.');

-- IDs follow Bio.Zodiac (icons 1.ico ... 12.ico). Triplicity: 1 Fire, 2 Earth, 3 Air, 4 Water.
INSERT INTO SunZodiacSigns (ID, Name, Description, DescriptionMale, DescriptionFemale, StartMonth, StartDay, EndMonth, EndDay,
  Color, Planet, Likes, Dislikes, Characteristics, Triplicity) VALUES
  (1, 'Aries', 'Bold and direct.', 'He leads.', 'She leads.', 3, 21, 4, 20, -2354116, 'Mars', 'action,challenges', 'waiting,rules', 'brave,eager,impatient', 1),
  (2, 'Leo', 'Warm and proud.', 'He shines.', 'She shines.', 7, 23, 8, 21, -29696, 'Sun', 'attention,fun', 'being ignored,routine', 'generous,loyal,vain', 1),
  (3, 'Sagittarius', 'Free and curious.', 'He roams.', 'She roams.', 11, 23, 12, 22, -8388448, 'Jupiter', 'travel,ideas', 'limits,details', 'honest,restless,cheerful', 1),
  (4, 'Taurus', 'Steady and patient.', 'He builds.', 'She builds.', 4, 21, 5, 21, -14513374, 'Venus', 'comfort,good food', 'change,haste', 'reliable,stubborn,calm', 2),
  (5, 'Virgo', 'Careful and exact.', 'He sorts.', 'She sorts.', 8, 22, 9, 23, -7650029, 'Mercury', 'order,work', 'mess,rudeness', 'precise,modest,critical', 2),
  (6, 'Capricorn', 'Serious and able.', 'He climbs.', 'She climbs.', 12, 23, 1, 20, -8355840, 'Saturn', 'tradition,goals', 'waste,fuss', 'disciplined,prudent,reserved', 2),
  (7, 'Gemini', 'Quick and lively.', 'He talks.', 'She talks.', 5, 22, 6, 21, -2448096, 'Mercury', 'talk,books', 'boredom,solitude', 'witty,versatile,fickle', 3),
  (8, 'Libra', 'Fair and gracious.', 'He weighs.', 'She weighs.', 9, 24, 10, 23, -2396013, 'Venus', 'harmony,company', 'conflict,crudeness', 'diplomatic,social,indecisive', 3),
  (9, 'Aquarius', 'Original and kind.', 'He invents.', 'She invents.', 1, 21, 2, 19, -14787896, 'Uranus', 'friends,causes', 'dullness,broken promises', 'inventive,independent,aloof', 3),
  (10, 'Cancer', 'Caring and deep.', 'He shelters.', 'She shelters.', 6, 22, 7, 22, -9807155, 'Moon', 'home,family', 'strangers,criticism', 'tender,loyal,moody', 4),
  (11, 'Scorpio', 'Intense and sharp.', 'He probes.', 'She probes.', 10, 24, 11, 22, -5103070, 'Pluto', 'truth,secrets', 'dishonesty,shallowness', 'passionate,resolute,jealous', 4),
  (12, 'Pisces', 'Gentle and dreamy.', 'He dreams.', 'She dreams.', 2, 20, 3, 20, -16744320, 'Neptune', 'music,solitude', 'cruelty,know-it-alls', 'compassionate,artistic,shy', 4);

-- RegionCode is a culture code (My.Settings.LocCulture, default 'us') or '*' for all.
INSERT INTO Holidays (Name, Day, WeekDay, Week, Month, Year, RegionCode, Description) VALUES
  ('New Year''s Day', 1, NULL, NULL, 1, NULL, 'us', 'First day of the year.'),
  ('Memorial Day', NULL, 1, 0, 5, NULL, 'us', 'Last Monday of May.'),
  ('Independence Day', 4, NULL, NULL, 7, NULL, 'us', 'Fourth of July.'),
  ('Thanksgiving', NULL, 4, 4, 11, NULL, 'us', 'Fourth Thursday of November.'),
  ('Christmas Day', 25, NULL, NULL, 12, NULL, 'us', 'Twenty-fifth of December.');

-- One page per tutor tip the program shows (Tutor\Content\<key>_1.htm).
INSERT INTO Tips (key, page, title) VALUES
  ('acts', 1, 'Activities'), ('autonav', 1, 'Auto Navigation'), ('calendar', 1, 'Calendar View'), ('chart', 1, 'Chart View'),
  ('cycles', 1, 'Cycles'), ('dur', 1, 'Duration'), ('graph', 1, 'Graph View'), ('history', 1, 'History'),
  ('ip', 1, 'Info Pane'), ('is', 1, 'Image Sets'), ('journal', 1, 'Journal View'), ('mviews', 1, 'Multiple Views'),
  ('outlook', 1, 'Outlook'), ('profiles', 1, 'Profiles'), ('report', 1, 'Report View'), ('sd', 1, 'Start Date'),
  ('table', 1, 'Table View'), ('text', 1, 'Text View'), ('ti', 1, 'Time Interval'), ('timeline', 1, 'Timeline View'),
  ('tos', 1, 'Threats & Opportunities'), ('zoom', 1, 'Zoom');
