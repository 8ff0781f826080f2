-- Таблицы новой базы SQL Server (formConnectSqlServer, проверка входа MyForm_Login): пользователи входа и буфер поиска.
-- Пакеты разделены строкой GO. Пароли - MD5 (CoreSecurity): Администратор - admin, Пользователь - 1.
CREATE TABLE [Adm_LoginUsers] (
    [UserID] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [UserName] NVARCHAR(255),
    [Password] NVARCHAR(255),
    [IsOn] BIT NOT NULL DEFAULT 1,
    [Notes] NTEXT,
    [PhotoFile] NVARCHAR(255),
    [Category] NVARCHAR(255),
    [Email] NVARCHAR(255),
    [Phone] NVARCHAR(255),
    [DateEntry] DATETIME,
    [DateExit] DATETIME,
    [DateCreated] DATETIME
)
GO
CREATE TABLE [MyData_BUFFER] (
    [BufferID] INTEGER IDENTITY(1,1) PRIMARY KEY,
    [Buffer] NVARCHAR(255),
    [ControlName] NVARCHAR(255)
)
GO
INSERT INTO [Adm_LoginUsers] ([UserName], [Password], [IsOn], [Category]) VALUES (N'Администратор', N'9a17cee07f0614ba3ff53f957e4018ed', 1, N'Администратор')
GO
INSERT INTO [Adm_LoginUsers] ([UserName], [Password], [IsOn], [Category]) VALUES (N'Пользователь', N'2dab7f5cc820cd8f85e3c9c0dbed5fa0', 1, N'Пользователь')
GO
