-- Настройки и источники данных (J14-J18): FormSetting, соединение [ИМПОРТ] и запросы ИМПОРТ_*, справочник для импорта из Excel.
-- SET_Menu: MenuID 20-29.

-- Меню "Глобальные настройки" (FormSetting берёт свой MenuID по Tag): не плитка главного окна (ProgramID 0).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [ProgramID], [Image], [Tag], [MainTable], [FieldID])
VALUES (20, 1, 0, 900, 'Глобальные настройки', 0, 'Setting.png', 'FormSetting', 'SET_Menu', 'MenuID');

-- База импорта для синхронизации (MyForm_Main, кнопка Sync): строки её таблиц переносятся в рабочую базу.
INSERT INTO [SET_ConnectionStrings] ([ConnectionID], [ProgramID], [IsOn], [Caption], [ConnectionString], [ConnectionStringAccess], [Provider], [ProviderInvariantName], [DateCreated])
VALUES (2, 1, 1, '[ИМПОРТ]', '(@@@)Provider=Microsoft.Jet.OLEDB.4.0;Data Source=.\App_Data\galdelix_Import.mdb', '-', 'Microsoft.Jet.OLEDB.4.0', 'System.Data.OleDb', '2024-01-01 00:00:00');

-- Кнопку синхронизации в главном окне включает But_Sync области start.

-- Таблицы для синхронизации: ИМПОРТ_<таблица> - таблица с тем же именем в базе импорта и в рабочей базе.
CREATE VIEW [ИМПОРТ_Товары] AS
SELECT 'Товары' AS [TableName];

-- Справочник пользователя (FormEditorTables): пункт меню - Tag, он же имя листа книги Templates\Excel\Товары.xlsx.
INSERT INTO [SET_Tables] ([IsOn], [TableName], [ConnectionID], [Type], [Parent], [Tag])
VALUES (1, 'Товары', 1, 'TableUser', 'Товары', 'Товары');

-- Сетки FormSetting (PageDataGrid.Setting по Tag): строка меню открывается в FormSettingMenu.
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [ProgramID], [Tag], [MainTable], [FieldID], [FormNameEdit])
VALUES (21, 1, 0, 901, 'Настройки: меню', 0, 'Setting_Main_Menu', 'SET_Menu', 'MenuID', 'FormSettingMenu');

-- Вкладка "Свойства" FormSetting (PageProperties, ParentID и MenuID - меню 20): до открытия каталога текущего меню нет, соединение 0 - эта база.
CREATE TABLE [ВСЕ_Свойства] (
    [СвойствоID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ParentID] INTEGER,
    [MenuID] INTEGER,
    [Свойство] TEXT,
    [Значение] TEXT
);

-- ---- Списки FormSettingMenu (представления, которые называет его дизайнер): соединения, программы и роли этой базы.
CREATE VIEW [Combobox_ConnectionID] AS
SELECT [ConnectionID], [Caption]
FROM [SET_ConnectionStrings];
CREATE VIEW [Combobox_ALL_ProgramID] AS
SELECT [ProgramID], [ProgramName]
FROM [SET_Programs];
CREATE VIEW [Combobox_ALL_RoleID] AS
SELECT DISTINCT [UserID] AS [RoleID]
FROM [SET_UsersRoles];
-- Роли: по одной на категорию пользователей рабочей базы (Adm_LoginUsers.Category).
INSERT INTO [SET_UsersRoles] ([UserID]) VALUES ('Администратор');
INSERT INTO [SET_UsersRoles] ([UserID]) VALUES ('Пользователь');
-- ---- конец списков FormSettingMenu.
