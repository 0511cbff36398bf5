-- A library's database (<Library>.mdb, SubsystemData.mdb and Templates\SymbolLibraryTemplate.mdb):
-- its folders (MenuItems) and its symbols. A SQLite database.
CREATE TABLE IF NOT EXISTS MenuItems (
    NodeID INTEGER PRIMARY KEY AUTOINCREMENT,
    NodeName TEXT NOT NULL,
    ParentID INTEGER NOT NULL DEFAULT 0,
    DisplayOrder INTEGER NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS Symbols (
    DrawingName TEXT PRIMARY KEY COLLATE NOCASE,
    NodeID INTEGER NOT NULL DEFAULT 0,
    Path TEXT NOT NULL DEFAULT '',
    ApplicationID INTEGER NOT NULL DEFAULT 0,
    ComponentTypeID INTEGER NOT NULL DEFAULT 0,
    IsStackable BOOLEAN NOT NULL DEFAULT 0,
    DateCreated DATETIME,
    DateModified DATETIME,
    DisplayOrder INTEGER);
