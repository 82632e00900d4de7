CREATE TABLE Settings (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    "Key" TEXT NOT NULL,
    Value TEXT NOT NULL
);
CREATE TABLE Controllers (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    City TEXT NOT NULL,
    Building TEXT NOT NULL,
    Floor TEXT NOT NULL,
    Section TEXT NOT NULL,
    UserName TEXT NOT NULL,
    UserPassword TEXT NOT NULL,
    MACAddress TEXT NOT NULL,
    IPAddress TEXT NOT NULL,
    Notes TEXT,
    Type TEXT,
    ImageZone1 TEXT,
    ImageZone2 TEXT,
    ImageZone3 TEXT,
    ImageZone4 TEXT,
    ImageZone5 TEXT,
    ImageZone6 TEXT
);
INSERT INTO Settings ("Key", Value) VALUES
    ('CurrentDbVersion', '2'),
    ('ImagesPath', 'Images'),
    ('Level1Name', 'City'),
    ('Level2Name', 'Building'),
    ('Level3Name', 'Floor'),
    ('Level4Name', 'Section');
