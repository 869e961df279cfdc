-- Builds the blank database files that ship with the program (SQLite files read through the Jet
-- stand-in in stubs/OleDb.vb). Run in this folder, the three files deleted first: sqlite3 < schema.sql
-- INTEGER fills as Int32 and DATETIME as DateTime; a title is unique whatever its case.
ATTACH 'MySongsPE.mdb' AS songs;
CREATE TABLE songs.Songs (RecordID INTEGER PRIMARY KEY, Title TEXT COLLATE NOCASE UNIQUE,
  Author TEXT, CCLINumber TEXT, Publisher TEXT, Copyright TEXT, PlayOrder TEXT, Category TEXT,
  SongKey TEXT, Notes TEXT, HymnalNumber TEXT, User1 TEXT, User2 TEXT,
  ProjectorDisplayTemplate TEXT, PRJsUseDefault TEXT, Transition TEXT, Lyrics TEXT,
  PrintFormat TEXT, DisplayFormat TEXT, ShowTitleAuthorCopyrightOn TEXT, CreationDate DATETIME);
CREATE TABLE songs.RecordID (NextRecordID INTEGER PRIMARY KEY);
INSERT INTO songs.RecordID VALUES (1);
CREATE TABLE songs.UsageTracking (ID INTEGER PRIMARY KEY AUTOINCREMENT, UseDate DATETIME,
  UseQuantity INTEGER, UseType TEXT, RecordID INTEGER);

ATTACH 'Network remote control/Network Remote Feed1.whn' AS remote;
CREATE TABLE remote.Command (CommandID INTEGER PRIMARY KEY, CommandData TEXT);
INSERT INTO remote.Command VALUES (-1, 'No command');

-- Rows 0 and 1 are not verses. Each book gets 3 chapters of 5 verses of placeholder text.
ATTACH 'Bible versions/King James' AS bible;
CREATE TABLE bible.BibleTable (Book INTEGER, BookTitle TEXT, Chapter INTEGER, Verse INTEGER, TextData TEXT);
INSERT INTO bible.BibleTable VALUES (0, 'King James', 0, 0, 'Placeholder Bible file'),
  (0, 'King James', 0, 0, 'Its verse texts are placeholders, not a translation.');
WITH Books(Book, BookTitle) AS (SELECT key + 1, value FROM json_each('["Genesis","Exodus",
  "Leviticus","Numbers","Deuteronomy","Joshua","Judges","Ruth","1 Samuel","2 Samuel","1 Kings",
  "2 Kings","1 Chronicles","2 Chronicles","Ezra","Nehemiah","Esther","Job","Psalms","Proverbs",
  "Ecclesiastes","Song of Solomon","Isaiah","Jeremiah","Lamentations","Ezekiel","Daniel","Hosea",
  "Joel","Amos","Obadiah","Jonah","Micah","Nahum","Habakkuk","Zephaniah","Haggai","Zechariah",
  "Malachi","Matthew","Mark","Luke","John","Acts","Romans","1 Corinthians","2 Corinthians",
  "Galatians","Ephesians","Philippians","Colossians","1 Thessalonians","2 Thessalonians",
  "1 Timothy","2 Timothy","Titus","Philemon","Hebrews","James","1 Peter","2 Peter","1 John",
  "2 John","3 John","Jude","Revelation"]')),
  N(n) AS (VALUES (1), (2), (3), (4), (5))
INSERT INTO bible.BibleTable SELECT Book, BookTitle, c.n, v.n,
  'Placeholder text of ' || BookTitle || ' ' || c.n || ':' || v.n || '.'
  FROM Books, N AS c, N AS v WHERE c.n <= 3 ORDER BY Book, c.n, v.n;
