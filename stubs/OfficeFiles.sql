-- The OfficeFiles database of the server stand-in (stubs/OfficeFilesServer), in SQLite's SQL:
-- the packaged files and the view that the installer reads.
CREATE TABLE TheFiles (
    TheFileId INTEGER PRIMARY KEY,
    TheFileName TEXT NOT NULL,
    TheFile BLOB,
    InBratenorPack INTEGER NOT NULL DEFAULT 0
);

CREATE VIEW vw_TheFiles AS
    SELECT TheFileId, TheFileName, TheFile, InBratenorPack FROM TheFiles;
