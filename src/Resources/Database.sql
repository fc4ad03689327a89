-- The database the program ships (My.Resources.Database): schema and first-start rows, in SQLite
-- (the OleDb stand-in in stubs/Jet runs the program's Jet SQL on it). Database.mrm is made from
-- this file with:   rm -f Database.mrm && sqlite3 Database.mrm < Database.sql
-- Column order matters where the code reads SELECT * by position (mrm_config, mrm_musiques) or
-- inserts without a column list (mrm_config). Jet counters are INTEGER PRIMARY KEY AUTOINCREMENT
-- (IDs never reused: deleted lists leave rules and grid cells behind), Yes/No columns are
-- YESNO NOT NULL DEFAULT 0 (read as Boolean), text compared with = is COLLATE NOCASE (Jet
-- compares without regard to case), dates are ISO text (read as DateTime).
PRAGMA page_size = 1024;  -- small shipped file (the resource)
BEGIN;

CREATE TABLE mrm_config (
    IDConfig TEXT NOT NULL COLLATE NOCASE PRIMARY KEY,
    Valeur   TEXT
);

CREATE TABLE mrm_categories (
    IDCat   INTEGER PRIMARY KEY AUTOINCREMENT,
    Nom     TEXT COLLATE NOCASE,
    Couleur INTEGER DEFAULT -1                   -- Color.ToArgb()
);

-- 20 columns, read by index 0..19 (modPlaylist.Add_To_List).
CREATE TABLE mrm_musiques (
    IDMus       INTEGER PRIMARY KEY AUTOINCREMENT, --  0
    Fichier     TEXT COLLATE NOCASE,               --  1 path or http:// URL
    Artiste     TEXT COLLATE NOCASE,               --  2
    Titre       TEXT COLLATE NOCASE,               --  3
    Album       TEXT COLLATE NOCASE,               --  4
    "Année"     TEXT,                              --  5
    Genre       TEXT COLLATE NOCASE,               --  6
    Commentaire TEXT,                              --  7
    isJingle    YESNO NOT NULL DEFAULT 0,          --  8
    isLiner     YESNO NOT NULL DEFAULT 0,          --  9
    ListLiner   TEXT,                              -- 10
    StartTime   INTEGER,                           -- 11 byte offsets from here on
    IntroEnd    INTEGER,                           -- 12
    FadePos     INTEGER,                           -- 13
    EndPos      INTEGER,                           -- 14 (streams: length, 0 = open-ended)
    FadeOut     DOUBLE,                            -- 15 seconds
    IDCategorie INTEGER,                           -- 16
    LastPlayed  DATETIME,                          -- 17 never played = Jet day 0 = 1899-12-30
    inPlaylist  YESNO NOT NULL DEFAULT 0,          -- 18
    MixPos      INTEGER                            -- 19 (may be NULL)
);
CREATE INDEX ix_musiques_categorie ON mrm_musiques (IDCategorie);

-- The code writes Jet day numbers into LastPlayed ("LastPlayed = 0"): store them as ISO text.
CREATE TRIGGER tr_musiques_lastplayed_ins AFTER INSERT ON mrm_musiques
WHEN typeof(NEW.LastPlayed) IN ('integer', 'real')
BEGIN
    UPDATE mrm_musiques SET LastPlayed = strftime('%Y-%m-%d %H:%M:%S', julianday('1899-12-30') + NEW.LastPlayed)
     WHERE IDMus = NEW.IDMus;
END;
CREATE TRIGGER tr_musiques_lastplayed_upd AFTER UPDATE OF LastPlayed ON mrm_musiques
WHEN typeof(NEW.LastPlayed) IN ('integer', 'real')
BEGIN
    UPDATE mrm_musiques SET LastPlayed = strftime('%Y-%m-%d %H:%M:%S', julianday('1899-12-30') + NEW.LastPlayed)
     WHERE IDMus = NEW.IDMus;
END;

CREATE TABLE mrm_rotations_lists (
    IDList  INTEGER PRIMARY KEY AUTOINCREMENT,
    Nom     TEXT COLLATE NOCASE,
    Couleur INTEGER DEFAULT -1
);

CREATE TABLE mrm_rotation_rules (
    IDRule       INTEGER PRIMARY KEY AUTOINCREMENT,
    IDList       INTEGER,
    "Action"     TEXT COLLATE NOCASE,            -- Add(...), StopRotation(), ChangeRotation(...)
    ActionNumber INTEGER                         -- 1-based order within the list
);
CREATE INDEX ix_rules_list ON mrm_rotation_rules (IDList, ActionNumber);

CREATE TABLE mrm_rotation_grid (
    IDCell   INTEGER PRIMARY KEY AUTOINCREMENT,
    Jour     INTEGER NOT NULL,                   -- 1 = lundi ... 7 = dimanche
    Heure    INTEGER NOT NULL,                   -- 0..23
    "Minute" INTEGER NOT NULL,                   -- 0, 15, 30, 45
    IDList   INTEGER NOT NULL DEFAULT 0          -- 0 = <Pas de rotation>
);
CREATE UNIQUE INDEX ux_grid_slot ON mrm_rotation_grid (Jour, Heure, "Minute");

-- The program also creates the three tables below when missing (Frm_Main VerifyForNewTables);
-- same columns, order and type names.
CREATE TABLE mrm_broadcast (
    IDBroadcaster       TEXT NOT NULL COLLATE NOCASE,
    Nom                 TEXT,
    ServerAddress       TEXT,
    ServerPort          NUMBER,
    ServerLogin         TEXT,
    ServerPassword      TEXT,
    ServerType          NUMBER,
    ServerMountPoint    TEXT,
    ServerIsPublic      YESNO NOT NULL DEFAULT 0,
    StationName         TEXT,
    StationWebsite      TEXT,
    StationGenre        TEXT,
    StationIRC          TEXT,
    StationICQ          TEXT,
    StationAIM          TEXT,
    AudioFormat         NUMBER,
    AudioBitrate        NUMBER,
    AudioFrequency      NUMBER,
    AudioMode           NUMBER,
    AudioSource         NUMBER,
    AudioSourceLineIn   NUMBER,
    AutoConnection      YESNO NOT NULL DEFAULT 0,
    AutoReconnection    YESNO NOT NULL DEFAULT 0,
    AutoReconnectDelay  NUMBER,
    RecupStats          YESNO NOT NULL DEFAULT 0,
    ServerStatsPseudo   TEXT,
    ServerStatsPassword TEXT,
    ActiveMessages      YESNO NOT NULL DEFAULT 0,
    CONSTRAINT c1 PRIMARY KEY (IDBroadcaster)
);

-- No primary key: a weekly event has one row per day/time, all with the same IDEvent.
CREATE TABLE mrm_events (
    IDEvent      TEXT COLLATE NOCASE,
    Nom          TEXT,
    "Once"       YESNO NOT NULL DEFAULT 0,
    "Day"        DATETIME,
    "Hour"       TEXT,                           -- "H:M:S"
    "Type"       TEXT,                           -- 'ADD_FILES', else CHANGE_ROTATION
    "Data"       TEXT,                           -- Chr(11)-separated
    ShowInEditor YESNO NOT NULL DEFAULT 0,
    Priority     NUMBER DEFAULT 0
);
CREATE INDEX ix_events_id ON mrm_events (IDEvent);

CREATE TABLE mrm_broadcaster_messages (
    IDMessage     INTEGER PRIMARY KEY AUTOINCREMENT,
    IDBroadcaster TEXT(50) COLLATE NOCASE,
    Message       TEXT,
    Duration      NUMBER,                        -- seconds
    "Position"    NUMBER
);

-- First-start rows: only mrm_config needs any. clsConfig writes its defaults only into an empty
-- table, so every key it would write is here: the 13 of its transaction and the 4 it adds next.
INSERT INTO mrm_config VALUES ('DefaultFadeOutTime', '0.5');
INSERT INTO mrm_config VALUES ('DetectCueInLevel', '-30');
INSERT INTO mrm_config VALUES ('DetectCueOutLevel', '-20');
INSERT INTO mrm_config VALUES ('RestartPlayAtRotationChange', 'True');
INSERT INTO mrm_config VALUES ('MaxFilesInPlaylist', '5');
INSERT INTO mrm_config VALUES ('DatabaseSave', '30');
INSERT INTO mrm_config VALUES ('MustRestartOnRotationChange', 'True');
INSERT INTO mrm_config VALUES ('MustClearOnRotationChange', 'True');
INSERT INTO mrm_config VALUES ('AudioProtection', 'True');
INSERT INTO mrm_config VALUES ('PlaylistLaunchOnDoubleClick', 'True');
INSERT INTO mrm_config VALUES ('SoundCardNumber', '-1');
INSERT INTO mrm_config VALUES ('SoundCardBuffer', '25');
INSERT INTO mrm_config VALUES ('SoundCardUpdateInterval', '25');
INSERT INTO mrm_config VALUES ('PlaylistFontSize', '22');
INSERT INTO mrm_config VALUES ('ConstraintRepeatTitle', '1');
INSERT INTO mrm_config VALUES ('ConstraintRepeatArtist', '4');
INSERT INTO mrm_config VALUES ('ConstraintRepeatAlbum', '4');
-- Keys AudioControler reads with no fallback and no code writes: the designer defaults of the
-- bound controls. DelayTime is
-- written the way the program stores it under its French culture (CStr(0.1D) = "0,1"): it is
-- also read with a plain conversion (modAudio InitializeDelay).
INSERT INTO mrm_config VALUES ('DelayEnabled', 'False');
INSERT INTO mrm_config VALUES ('DelayTime', '0,1');
INSERT INTO mrm_config VALUES ('DelayFeedback', '3000');
INSERT INTO mrm_config VALUES ('DelayDryWet', '4000');
INSERT INTO mrm_config VALUES ('ReverbIsActive', 'False');
INSERT INTO mrm_config VALUES ('ReverbMix', '0');
INSERT INTO mrm_config VALUES ('ReverbTime', '1');
INSERT INTO mrm_config VALUES ('ReverbGain', '0');
INSERT INTO mrm_config VALUES ('CompressorIsActive', 'False');
INSERT INTO mrm_config VALUES ('CompressorAttack', '0');
INSERT INTO mrm_config VALUES ('CompressorRelease', '50');
INSERT INTO mrm_config VALUES ('CompressorThreshold', '0');
INSERT INTO mrm_config VALUES ('CompressorPredelay', '0');
INSERT INTO mrm_config VALUES ('CompressorGain', '0');
INSERT INTO mrm_config VALUES ('CompressorRatio', '1');
-- Not seeded: the DAMP* keys (AudioControler inserts them itself) and the legacy
-- Rotation*Before keys (clsConfig deletes them).

COMMIT;
