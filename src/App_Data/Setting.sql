-- The catalog's settings database. The build makes App_Data/Setting_LeaderSoft_35.mdb beside
-- App.exe from this script with sqlite3; @AppDir is the folder of App.exe (ending in "/").

CREATE TABLE ProgramGroups (GroupID INT PRIMARY KEY, ParentID INT NOT NULL DEFAULT 0, SortPos INT NOT NULL DEFAULT 0,
    GroupName TEXT NOT NULL, GroupNameFull TEXT NOT NULL DEFAULT '', GroupNotes TEXT NOT NULL DEFAULT '', GroupImage TEXT NOT NULL DEFAULT '',
    RoleGroups TEXT NOT NULL DEFAULT '', RoleComputers TEXT NOT NULL DEFAULT '');

CREATE TABLE ProgramFiles (ProgramID INT PRIMARY KEY, AdID INT NOT NULL DEFAULT 0, GroupID INT NOT NULL,
    FolderAppID INT NOT NULL DEFAULT 0, FolderZipID INT NOT NULL DEFAULT 0, FavoritePos INT NOT NULL DEFAULT 0, IsOn BOOLEAN NOT NULL DEFAULT 0,
    Text TEXT NOT NULL, ToolTipText TEXT NOT NULL DEFAULT '', Description TEXT, Image TEXT NOT NULL DEFAULT '', Tag TEXT NOT NULL DEFAULT '',
    FileApp TEXT NOT NULL DEFAULT '', Params TEXT NOT NULL DEFAULT '', FileZip TEXT,
    RoleGroups TEXT NOT NULL DEFAULT '', RoleComputers TEXT NOT NULL DEFAULT '', WebProg TEXT, WebBuy TEXT, WebReg TEXT NOT NULL DEFAULT '');

CREATE TABLE ProgramFolders (FolderID INT PRIMARY KEY, ParentFolderID INT NOT NULL DEFAULT 0, Folder TEXT,
    ClientIP1 TEXT NOT NULL DEFAULT '', ClientIP2 TEXT NOT NULL DEFAULT '');

CREATE TABLE [Program Roles] (RoleName TEXT PRIMARY KEY, RoleGroups TEXT NOT NULL);

CREATE TABLE [Program Parameters] (Parameter TEXT NOT NULL, ParameterValue TEXT NOT NULL DEFAULT '',
    DefaultPWD TEXT NOT NULL DEFAULT '', DefaultMDB TEXT NOT NULL DEFAULT '', DefaultMDW TEXT NOT NULL DEFAULT '', DefaultUser TEXT NOT NULL DEFAULT '');

CREATE TABLE ProgramMainArcs (ArcID INT PRIMARY KEY, FolderArc TEXT NOT NULL);

CREATE TABLE [Program ArcFolders] (ArcID INTEGER PRIMARY KEY, ParentArcID INT NOT NULL, IsOn BOOLEAN NOT NULL DEFAULT 1,
    FolderArc TEXT NOT NULL, DescriptionArc TEXT NOT NULL DEFAULT '', StatusArc TEXT NOT NULL DEFAULT '', DataArc DATETIME);

CREATE TABLE [Program ArcFiles] (FileName TEXT NOT NULL, FolderArc TEXT NOT NULL, RoleGroups TEXT NOT NULL DEFAULT '', RoleComputers TEXT NOT NULL DEFAULT '');

CREATE TABLE [Program ActiveX] (ActiveXID INT PRIMARY KEY, IsOn BOOLEAN NOT NULL DEFAULT 1, FileActiveX TEXT NOT NULL, Notes TEXT NOT NULL DEFAULT '',
    KeyName TEXT NOT NULL DEFAULT '', HKEY TEXT NOT NULL DEFAULT '');

CREATE TABLE [Program Log] (LogID INTEGER PRIMARY KEY, LogDate DATETIME, LogNote TEXT, LogCaption TEXT, LogComputer TEXT, LogUser TEXT,
    LogSource TEXT, LogCategory TEXT, LogStatusID INT, LogDescription TEXT);

-- The menu: top groups (ParentID 0); the program groups below them.
INSERT INTO ProgramGroups (GroupID, ParentID, SortPos, GroupName, GroupNameFull, GroupNotes) VALUES
    (1, 0, 1, 'ИЗБРАННОЕ', 'Избранное', 'Программы, которые Вы выбрали для работы.'),
    (10, 0, 2, 'ПРОГРАММЫ', 'Программы', 'Программы каталога по группам.'),
    (20, 0, 8, 'СПРАВКА', 'Справка', ''),
    (21, 0, 9, 'ВЫХОД', 'Выход', ''),
    (11, 10, 1, 'Офис', 'Офисные программы', ''),
    (12, 10, 2, 'Сервис', 'Сервисные программы', '');

-- Folders: the distribution of zips beside the program (1; 3 and its parent 4 when no client IP
-- range matches), the applications (2), the catalog's own folder (6), a web distribution (5).
INSERT INTO ProgramFolders (FolderID, ParentFolderID, Folder) VALUES
    (1, 0, @AppDir || 'Distrib/'),
    (2, 0, @AppDir || 'Programs/'),
    (3, 4, '{DISTRIB_BY_IP}'),
    (4, 0, @AppDir || 'Distrib/'),
    (5, 0, 'http://127.0.0.1:8790/'),
    (6, 0, @AppDir);

-- The sample programs: program.exe in each one's folder, given its data file.
INSERT INTO ProgramFiles (ProgramID, AdID, GroupID, FolderAppID, FolderZipID, FavoritePos, Text, ToolTipText, Description, Tag, FileApp, Params, FileZip, WebProg, WebBuy) VALUES
    (2, 2, 12, 6, 1, 0, 'Каталог программ', 'Каталог программ', 'Каталог программ: установка, запуск и обновление программ.', 'setup', '', '', '0002_Каталог программ.zip', NULL, NULL),
    (12, 12, 11, 2, 1, 1, 'Склад', 'Учёт товаров на складе', 'Учёт товаров на складе.', '', '.\0012_Склад/program.exe', '".\0012_Склад/Склад.txt"', '0012_Склад.zip', 'http://www.sklad.example/{ADId}', 'http://www.sklad.example/buy/{ADId}'),
    (13, 13, 12, 2, 3, 0, 'Блокнот', 'Записная книжка', 'Записная книжка.', '', '.\0013_Блокнот/program.exe', '".\0013_Блокнот/Заметки.txt"', '0013_Блокнот.zip', NULL, NULL),
    (14, 14, 12, 2, 5, 0, 'Справочник', 'Справочник с сайта', 'Справочник, загружаемый с веб-сервера.', '', '.\0014_Справочник/program.exe', '".\0014_Справочник/Справочник.txt"', '0014_Справочник.zip', NULL, NULL);

INSERT INTO [Program Roles] VALUES ('Администраторы', 'Administrators;Администраторы;root');

INSERT INTO [Program Parameters] (Parameter, ParameterValue) VALUES
    ('App.Update.ProgramID', '2'),
    ('App.Update.IsViewMessage', 'True'),
    ('App.Start.MenuID', '1'),
    ('App.Start.Logo', '0'),
    ('App.Log.Windows', 'false'),
    ('App.Backup.Folder', @AppDir || 'Backup'),
    ('App.Backup.MaxDays', '30'),
    ('App.Backup.Password', '001backup'),
    ('App.Backup.AESKeySize', '256'),
    ('App.Backup.MinFiles1', '3'),
    ('App.Backup.MinFiles2', '10'),
    ('App.Ico.Height', '48'),
    ('App.Ico.Width', '48'),
    ('App.UserFolder', '%userprofile%/Каталог программ'),
    ('App.ShortcutName', 'Каталог программ'),
    ('Servers', 'WORKGROUP\fileserver');

INSERT INTO [Program Parameters] VALUES ('FolderAccess', @AppDir || 'Access', '', 'Склад.mdb', 'System.mdw', 'Admin');

INSERT INTO ProgramMainArcs VALUES (2, @AppDir || 'Archive/Main');

INSERT INTO [Program ArcFolders] (ParentArcID, IsOn, FolderArc, DescriptionArc) VALUES
    (2, 1, @AppDir || 'Archive/Main', 'Главный архив'),
    (2, 1, @AppDir || 'Archive/Copy1', 'Копия 1'),
    (2, 0, @AppDir || 'Archive/Copy2', 'Копия 2 (отключена)');

INSERT INTO [Program ArcFiles] VALUES (@AppDir || 'App_Data/Setting_LeaderSoft_35.mdb', @AppDir || 'Archive/Main', '', '');

INSERT INTO [Program ActiveX] VALUES (1, 1, '%SystemDirectory%\mscomctl.ocx', 'Элементы управления Windows', 'MSComctlLib.ListViewCtrl', 'HKEY_CLASSES_ROOT');
