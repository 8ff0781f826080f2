-- Каталоги и записи (J5-J10): меню 1-3, их свойства, колонки сеток и кнопки верхней панели каталога.
-- Данные меню - в рабочей базе (galdelix_Work_catalogs.sql), соединение 1.

-- 1: результаты контактов, карточка - форма программы formРезультаты (тег по имени формы: Каталог_Результаты).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (1, 1, 1, 1, 'Результаты контактов', 'Результаты контактов с клиентами', 1, 'menu_results.png', 'Каталог_Результаты', 1, 'Результаты', 'idРезультатКонтакта', 'formРезультаты', 'SELECT * FROM [Результаты]', '');
-- 2: клиенты: карточка formФирмы (её же открывает пункт "Карточка" поля idФирма формы formРезультаты).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (2, 1, 1, 2, 'Клиенты', 'Компании клиентов', 1, 'menu_clients.png', 'Каталог_Фирмы', 1, 'Фирмы', 'idФирма', 'formФирмы', 'SELECT * FROM [Фирмы]', '');
-- 3: журнал звонков: строк больше Page_Size.
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (3, 1, 1, 3, 'Журнал звонков', 'Звонки клиентов', 1, 'menu_calls.png', 'Каталог_Звонки', 1, 'Звонки', 'idЗвонок', 'MyForm_Edit', 'SELECT * FROM [Звонки]', '');

-- Записи меню 1-3 правятся (без ReadOnly меню только для чтения).
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (1, 'frmCatalog', 'Menu', 'ReadOnly', 'False');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (2, 'frmCatalog', 'Menu', 'ReadOnly', 'False');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (3, 'frmCatalog', 'Menu', 'ReadOnly', 'False');
-- Размер страницы сетки (PageNavigatorPager).
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (3, 'frmCatalog', 'PageNavigatorPager', 'Page_Size', '20');
-- Кнопки верхней панели каталога: PropertyName - надпись, PropertyValue - картинка; имя файла без расширения - команда MyEvents.TopButtonClick.
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Добавить', 'New.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Копировать', 'Copy.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Удалить', 'Delete.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Изменить', 'Edit.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Обновить', 'Refresh.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Excel', 'Excel.png');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'frmCatalog', 'TopButton', 'Настройка', 'Admin.png');

-- Колонки сеток каталогов (PageDataGrid): ColumnStyle 1 текст, 3 число, 6 список (Combobox_ALL_<колонка>), 11 дата;
-- IsTreeView - колонка дерева фильтра слева (MenuLeftTab1); "*" прячет остальные колонки.
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 1, 'idРезультатКонтакта', 'Код', 3, 1, 50, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 2, 'ДатаКонтакта', 'Дата контакта', 11, 0, 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 3, 'РезультатКонтакта', 'Результат', 1, 0, 220, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 4, 'idФирма', 'Компания', 6, 0, 150, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 5, 'idКонтЛицо', 'Контактное лицо', 6, 0, 150, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 6, 'idМенеджер', 'Менеджер', 6, 0, 110, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 7, 'Категория', 'Категория', 1, 0, 150, 1);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Результаты', 8, '*', '', 1, 0, 0, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 1, 'idФирма', 'Код', 3, 1, 50, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 2, 'Фирма', 'Компания', 1, 0, 200, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 3, 'Город', 'Город', 1, 0, 120, 1);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 4, 'Телефон', 'Телефон', 1, 0, 140, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 5, 'Категория', 'Категория', 1, 0, 150, 1);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Фирмы', 6, 'ДатаСоздания', 'Создана', 11, 0, 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Звонки', 1, 'idЗвонок', 'Код', 3, 1, 50, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Звонки', 2, 'Телефон', 'Телефон', 1, 0, 150, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Звонки', 3, 'ДатаЗвонка', 'Дата', 11, 0, 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [IsReadOnly], [Width], [IsTreeView]) VALUES ('Каталог_Звонки', 4, 'Минут', 'Минут', 3, 0, 60, 1);

-- Списки полей формы formРезультаты (MyComboBox: Combobox_ALL_<имя поля>), запрос идёт в рабочую базу меню.
CREATE VIEW [Combobox_ALL_idФирма] AS
SELECT [idФирма], [Фирма]
FROM [Фирмы] ORDER BY [Фирма];
CREATE VIEW [Combobox_ALL_idКонтЛицо] AS
SELECT [idКонтЛицо], [ФИО]
FROM [КонтЛица] ORDER BY [ФИО];
CREATE VIEW [Combobox_ALL_idВидКонтакта] AS
SELECT [idВидКонтакта], [ВидКонтакта]
FROM [ВидыКонтакта];
CREATE VIEW [Combobox_ALL_idСпособКонтакта] AS
SELECT [idСпособКонтакта], [СпособКонтакта]
FROM [СпособыКонтакта];
CREATE VIEW [Combobox_ALL_idСпособСледКонтакта] AS
SELECT [idСпособКонтакта] AS [idСпособСледКонтакта], [СпособКонтакта]
FROM [СпособыКонтакта];
CREATE VIEW [Combobox_ALL_idМенеджер] AS
SELECT [idМенеджер], [Менеджер]
FROM [Менеджеры];
CREATE VIEW [Combobox_ALL_idРезультатСтатус] AS
SELECT [idРезультатСтатус], [РезультатСтатус]
FROM [РезультатСтатусы];
