-- The master roll (Main) and the users (Login) that My_Connection.con opens.
-- The build turns this text into the SQLite file VoterList.accdb beside the program.
CREATE TABLE Main (
    AC_no INTEGER,
    Part_No INTEGER,
    sl_no_in_part INTEGER,
    house_No TEXT COLLATE NOCASE,
    voternm TEXT COLLATE NOCASE,
    voter_surnm TEXT COLLATE NOCASE,
    rtype TEXT COLLATE NOCASE,
    rname TEXT COLLATE NOCASE,
    rsurname TEXT COLLATE NOCASE,
    gender TEXT COLLATE NOCASE,
    age INTEGER,
    epic_no TEXT COLLATE NOCASE
);
CREATE TABLE Login (
    UserName TEXT COLLATE NOCASE,
    Password TEXT,
    UserMode TEXT
);
INSERT INTO Login (UserName, Password, UserMode) VALUES ('admin', 'admin', 'Admin Mode');
