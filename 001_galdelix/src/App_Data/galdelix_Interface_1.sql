-- База интерфейса galdelix (galdelix_Interface_1.mdb): таблицы SET_ с колонками по полям классов Core.
-- Сборка делает из этого скрипта файл SQLite (sqlite3), который открывает заглушка Jet OLE DB (stubs/OleDb).
-- Типы объявлены как в Jet: INTEGER/COUNTER - Long, BIT - Yes/No, DATETIME, MEMO, TEXT.
PRAGMA encoding = 'UTF-8';

CREATE TABLE [SET_Programs] (
    [ProgramID] INTEGER PRIMARY KEY NOT NULL,
    [ProgramName] TEXT,
    [ProgramNotes] MEMO,
    [FolderProg] TEXT,
    [Logo] TEXT
);

CREATE TABLE [SET_Tables] (
    [TableID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [TableName] TEXT,
    [Control] TEXT,
    [ConnectionID] INTEGER NOT NULL DEFAULT 0,
    [SQL] MEMO,
    [Type] TEXT,
    [Parent] TEXT,
    [Notes] MEMO,
    [Tag] TEXT
);

CREATE TABLE [SET_Menu] (
    [MenuID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [ConnectionID] INTEGER NOT NULL DEFAULT 0,
    [Pos] INTEGER NOT NULL DEFAULT 0,
    [MenuName] TEXT,
    [MenuNotes] MEMO,
    [ProgramID] INTEGER NOT NULL DEFAULT 1,
    [RoleID] TEXT,
    [Image] TEXT,
    [Tag] TEXT,
    [EditorID] INTEGER NOT NULL DEFAULT 0,
    [MainTable] TEXT,
    [FieldID] TEXT,
    [FormNameEdit] TEXT,
    [SQL_Catalog] MEMO,
    [SQL_Form] MEMO
);

CREATE TABLE [SET_ConnectionStrings] (
    [ConnectionID] INTEGER PRIMARY KEY NOT NULL,
    [ProgramID] INTEGER NOT NULL DEFAULT 1,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [Caption] TEXT,
    [ConnectionString] MEMO,
    [ConnectionStringAccess] MEMO,
    [Provider] TEXT,
    [ProviderInvariantName] TEXT,
    [DateCreated] DATETIME
);

CREATE TABLE [SET_Properties] (
    [PropertyID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [MenuID] INTEGER NOT NULL DEFAULT 0,
    [FormName] TEXT,
    [ControlName] TEXT,
    [PropertyName] TEXT,
    [PropertyValue] MEMO,
    [RoleID] INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE [SET_Requirements] (
    [RequirementID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Pos] INTEGER NOT NULL DEFAULT 0,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [ProgramID] INTEGER NOT NULL DEFAULT 1,
    [Requirement] MEMO,
    [Programs] TEXT,
    [Status] TEXT
);

CREATE TABLE [SET_Reports] (
    [ReportID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [Application] TEXT,
    [ReportName] TEXT,
    [ReportTemplate] TEXT,
    [ReportDescription] MEMO,
    [FormName] TEXT,
    [ListQueries] MEMO,
    [ReportCategory] TEXT,
    [Caption] TEXT,
    [Password] TEXT
);

CREATE TABLE [SET_Users] (
    [UserID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Login] TEXT,
    [Password] TEXT
);

CREATE TABLE [SET_UsersRoles] (
    [UsersRoleID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [UserID] TEXT,
    [ObjectName] TEXT,
    [Mode] TEXT
);

CREATE TABLE [SET_Words] (
    [WordKey] TEXT PRIMARY KEY NOT NULL,
    [WordValue] MEMO
);

-- Настройка колонок таблиц и полей форм (PageDataGrid, MyDatabaseFields, MenuLeftTab1) по группе GroupID.
CREATE TABLE [SET_Columns] (
    [ColumnID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [GroupID] TEXT,
    [Pos] INTEGER NOT NULL DEFAULT 0,
    [ColumnName] TEXT,
    [DisplayName] TEXT,
    [DefaultValue] TEXT,
    [ColumnStyle] INTEGER NOT NULL DEFAULT 0,
    [IsReadOnly] BIT NOT NULL DEFAULT 0,
    [DataSource] MEMO,
    [Width] INTEGER NOT NULL DEFAULT 100,
    [Align] INTEGER NOT NULL DEFAULT 0,
    [Format] TEXT,
    [IsTreeView] BIT NOT NULL DEFAULT 0
);

CREATE VIEW [SET_Columns_GroupID_Qry] AS
SELECT DISTINCT [GroupID]
FROM [SET_Columns];

INSERT INTO [SET_Programs] ([ProgramID], [ProgramName], [ProgramNotes], [FolderProg], [Logo])
VALUES (1, 'galdelix', 'Программа для работы с базами данных', '.\', 'Logo_300.png');

-- Строка с "(@@@)" хранится открыто; Save.ConnectionStrings шифрует её при первой загрузке.
INSERT INTO [SET_ConnectionStrings] ([ConnectionID], [ProgramID], [IsOn], [Caption], [ConnectionString], [ConnectionStringAccess], [Provider], [ProviderInvariantName], [DateCreated])
VALUES (1, 1, 1, 'Рабочая база', '(@@@)Provider=Microsoft.Jet.OLEDB.4.0;Data Source=.\App_Data\galdelix_Work.mdb', '-', 'Microsoft.Jet.OLEDB.4.0', 'System.Data.OleDb', '2024-01-01 00:00:00');
