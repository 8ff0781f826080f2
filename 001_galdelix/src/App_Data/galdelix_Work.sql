-- Рабочая база galdelix (galdelix_Work.mdb, и образец galdelix_Example.mdb для FormConnectAccess).
-- Сборка делает из этого скрипта файл SQLite (sqlite3), который открывает заглушка Jet OLE DB (stubs/OleDb).
PRAGMA encoding = 'UTF-8';

-- Пользователи входа (MyForm_Login, MyForm_LoginUsers). Password = CoreSecurity.getMD5Hash(UserName & "==" & пароль):
-- Администратор - admin, Пользователь - 1.
CREATE TABLE [Adm_LoginUsers] (
    [UserID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [UserName] TEXT,
    [Password] TEXT,
    [IsOn] BIT NOT NULL DEFAULT 1,
    [Notes] MEMO,
    [PhotoFile] TEXT,
    [Category] TEXT,
    [Email] TEXT,
    [Phone] TEXT,
    [DateEntry] DATETIME,
    [DateExit] DATETIME,
    [DateCreated] DATETIME
);

-- Ранее введённые строки быстрого поиска (FormCatalog): автодополнение по имени поля.
CREATE TABLE [MyData_BUFFER] (
    [BufferID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Buffer] TEXT,
    [ControlName] TEXT
);

INSERT INTO [Adm_LoginUsers] ([UserName], [Password], [IsOn], [Category], [DateCreated])
VALUES ('Администратор', '9a17cee07f0614ba3ff53f957e4018ed', 1, 'Администратор', '2024-01-01 00:00:00');
INSERT INTO [Adm_LoginUsers] ([UserName], [Password], [IsOn], [Category], [DateCreated])
VALUES ('Пользователь', '2dab7f5cc820cd8f85e3c9c0dbed5fa0', 1, 'Пользователь', '2024-01-01 00:00:00');
