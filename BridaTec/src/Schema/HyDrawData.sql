-- HyDrawData.mdb, the data folder's database: libraries, applications, component types, models,
-- their property values and their links to symbols. A SQLite database. MigrateDatabase runs this
-- file on an older data folder, so every statement may run again.
CREATE TABLE IF NOT EXISTS Applications (
    ApplicationID INTEGER PRIMARY KEY AUTOINCREMENT,
    ApplicationName TEXT NOT NULL UNIQUE COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS ComponentTypes (
    ComponentTypeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ComponentTypeName TEXT NOT NULL,
    ApplicationID INTEGER NOT NULL DEFAULT 0,
    IsSubSystem BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS Libraries (
    LibraryID INTEGER PRIMARY KEY AUTOINCREMENT,
    LibraryName TEXT NOT NULL UNIQUE COLLATE NOCASE,
    DatabaseName TEXT NOT NULL,
    LibraryPath TEXT NOT NULL,
    IsUserData BOOLEAN NOT NULL DEFAULT 0,
    IsSubSystem BOOLEAN NOT NULL DEFAULT 0,
    ParentLibraryID INTEGER NOT NULL DEFAULT 0,
    IsDefault BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS Models (
    ModelCodeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ModelCode TEXT NOT NULL UNIQUE COLLATE NOCASE,
    Description TEXT NOT NULL DEFAULT '',
    Manufacturer TEXT NOT NULL DEFAULT '',
    ApplicationID INTEGER NOT NULL DEFAULT 0,
    ComponentTypeID INTEGER NOT NULL DEFAULT 0,
    DateCreated DATETIME,
    DateModified DATETIME);
CREATE TABLE IF NOT EXISTS ModelProperties (
    ModelCodeID INTEGER NOT NULL,
    PropertyName TEXT NOT NULL COLLATE NOCASE,
    PropertyValue TEXT,
    PRIMARY KEY (ModelCodeID, PropertyName));
CREATE TABLE IF NOT EXISTS ModelSymbolLinks (
    ModelCodeID INTEGER NOT NULL,
    DrawingName TEXT NOT NULL COLLATE NOCASE,
    LibraryID INTEGER NOT NULL,
    PRIMARY KEY (ModelCodeID, DrawingName, LibraryID));
-- The data version; "7.00" marks data migrated to this layout.
CREATE TABLE IF NOT EXISTS DataVersion (Version TEXT NOT NULL);
