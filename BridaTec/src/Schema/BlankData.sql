-- The blank data folder's rows (HyDraw Library\Data\HyDrawData.mdb, made from HyDrawData.sql
-- and this file): the one library, the data version, one application and its component types.
INSERT INTO Libraries (LibraryName, DatabaseName, LibraryPath, IsUserData, IsSubSystem, ParentLibraryID, IsDefault)
    VALUES ('Miscellaneous Symbols', 'Miscellaneous Symbols.mdb', 'Miscellaneous Symbols', 0, 0, 0, 1);
INSERT INTO DataVersion (Version) VALUES ('7.00');
INSERT INTO Applications (ApplicationName) VALUES ('Hydraulic');
INSERT INTO ComponentTypes (ComponentTypeName, ApplicationID, IsSubSystem) VALUES
    ('Valve', 1, 0), ('Pump', 1, 0), ('Cylinder', 1, 0), ('Motor', 1, 0), ('Filter', 1, 0),
    ('Power Unit', 1, 1), ('Manifold', 1, 1);
