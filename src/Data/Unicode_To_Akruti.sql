-- The mapping that Tool > Replace applies to VoterList.txt: each row's second column is the
-- text to find and its third column the replacement. The build turns this text into the
-- SQLite file Unicode_To_Akruti.accdb beside the program.
CREATE TABLE Main (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    UnicodeText TEXT,
    AkrutiText TEXT
);
