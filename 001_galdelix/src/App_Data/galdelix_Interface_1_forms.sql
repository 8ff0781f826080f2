-- Формы записи (J11-J13), меню 10-19: контрагенты в MyForm_Edit (списки, форматы, даты, Свойства, Архив)
-- и страницы, которые MyForm_Edit размещает по Tag меню (PageBank, PageAnalyse, PageDocuments, PageTables).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (10, 1, 1, 10, 'Контрагенты', 'Контрагенты: банк из справочника, сумма, дата договора', 1, 'menu_clients.png', 'Каталог_Контрагенты', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (11, 1, 1, 11, 'Счета контрагентов', 'Карточка контрагента со счетами в банках (PageBank)', 1, 'menu_bank.png', 'PageBank', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (12, 1, 1, 12, 'Проводки контрагентов', 'Карточка контрагента с проводками (PageAnalyse)', 1, 'menu_analyse.png', 'PageAnalyse', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (13, 1, 1, 13, 'Документы контрагентов', 'Карточка контрагента с документами (PageDocuments)', 1, 'menu_documents.png', 'PageDocuments', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (14, 1, 1, 14, 'Таблицы справочников', 'Справочники рабочей базы (PageTables)', 1, 'menu_tables.png', 'PageTables', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
-- Не плитки: настройки сеток вкладок Анализ и Документы (INIT.MenuTagInfo).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (15, 0, 1, 90, 'Анализ', 'Проводки (вкладка Анализ)', 1, '', 'Каталог_Анализ', 0, 'АНАЛИЗ проводки', 'ФинансыID', '-', 'SELECT * FROM [АНАЛИЗ проводки]', '');
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (16, 0, 1, 91, 'Документы', 'Документы (вкладка Документы)', 1, '', 'Каталог_Вкладка_Документы', 0, 'Документы', 'idДокумент', '-', 'SELECT * FROM [Документы]', 'SELECT * FROM [Документы]');

-- Колонки сеток (PageDataGrid.Setting по GroupID = Tag меню).
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Вкладка_Документы', 1, 'Документ', 'Документ', 250, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Вкладка_Документы', 2, 'Дата', 'Дата', 100, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Вкладка_Документы', 3, 'Примечание', 'Примечание', 250, 0);

-- Записи меню 10-14 редактируются.
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (10, 'frmCatalog', '', 'ReadOnly', 'False', 0);
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (11, 'frmCatalog', '', 'ReadOnly', 'False', 0);
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (12, 'frmCatalog', '', 'ReadOnly', 'False', 0);
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (13, 'frmCatalog', '', 'ReadOnly', 'False', 0);
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (14, 'frmCatalog', '', 'ReadOnly', 'False', 0);

-- Представления, которые ищут формы (INIT.AllViews - представления этой базы); запрос выполняется в рабочей базе.
CREATE VIEW [Combobox_ALL_idБанк] AS
SELECT [idБанк], [Название банка]
FROM [Банки]
ORDER BY [Название банка];

CREATE VIEW [AutoComplete_Название] AS
SELECT DISTINCT [Название]
FROM [Контрагенты];

-- Справочники рабочей базы: PageTables (меню 14) и FormEditorTables (Type TableUser, Tag - надпись пункта).
INSERT INTO [SET_Tables] ([IsOn], [TableName], [Control], [ConnectionID], [SQL], [Type], [Parent], [Notes], [Tag]) VALUES (1, 'Банки', '', 1, 'SELECT * FROM [Банки]', 'TableUser', 'Справочники', 'Банки', 'Банки');
INSERT INTO [SET_Tables] ([IsOn], [TableName], [Control], [ConnectionID], [SQL], [Type], [Parent], [Notes], [Tag]) VALUES (1, 'Документы', '', 1, 'SELECT * FROM [Документы]', 'TableUser', 'Справочники', 'Документы', 'Документы');

-- Колонки вкладок Анализ (Каталог_Анализ) и Свойства (ВСЕ_Свойства).
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 1, 'Nдок', '№', 50, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 2, 'Дата', 'Дата', 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 3, 'СчетДебет', 'Дебет', 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 4, 'СчетКредит', 'Кредит', 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 5, 'Сумма', 'Сумма', 90, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_Анализ', 6, 'Описание', 'Описание', 250, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('ВСЕ_Свойства', 1, 'Свойство', 'Свойство', 200, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('ВСЕ_Свойства', 2, 'Значение', 'Значение', 300, 0);
-- Новая строка свойств берёт ключи записи из скрытых полей ParentID и MenuID вкладки (ColumnStyle 2 - скрытая колонка).
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [DefaultValue], [ColumnStyle]) VALUES ('ВСЕ_Свойства', 3, 'ParentID', 'ParentID', '{ParentID}', 2);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [DefaultValue], [ColumnStyle]) VALUES ('ВСЕ_Свойства', 4, 'MenuID', 'MenuID', '{MenuID}', 2);

-- Вкладка "Счета" формы записи контрагента (FormDefault: вкладка Счета -> меню Каталог_Счета, сетка из Каталог_Счета_SELECT).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (17, 0, 1, 92, 'Счета', 'Счета контрагента (вкладка)', 1, '', 'Каталог_Счета', 0, 'Каталог_Вкладка_Банки', 'idСчет', '-', 'SELECT * FROM [Каталог_Вкладка_Банки]', '');

-- 18: карточка контрагента на панели полей (MyForm_Edit размещает MyPanelTable; поля - группа SET_Columns из свойства GroupID).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (18, 1, 1, 15, 'Карточки контрагентов', 'Карточка контрагента на панели полей (MyPanelTable)', 1, 'menu_card.png', 'MyPanelTable', 0, 'Контрагенты', 'idКонтрагент', 'MyForm_Edit', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (18, 'frmCatalog', '', 'ReadOnly', 'False', 0);
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (18, 'MyForm_Edit', 'MyPanelTable', 'GroupID', 'Карточка_Контрагенты', 0);
-- Поля карточки: ColumnStyle 1 текст, 4 деньги, 6 список (Combobox_ALL_<поле>), 11 дата.
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [Width]) VALUES ('Карточка_Контрагенты', 1, 'Название', 'Название:', 1, 300);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [Width]) VALUES ('Карточка_Контрагенты', 2, 'idБанк', 'Банк:', 6, 300);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [Width]) VALUES ('Карточка_Контрагенты', 3, 'Email', 'Email:', 1, 300);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [ColumnStyle], [Width]) VALUES ('Карточка_Контрагенты', 4, 'Сумма', 'Сумма:', 4, 150);

-- 19: контрагент в форме программы formКонтрагенты (001, FormDefault; запись и Свойства - по меню Каталог_Контрагенты):
-- вкладка "Счета" (сетка Каталог_Счета_SELECT), список банков - справочник (FormEditorTables, импорт Templates\Excel\Банки.xlsx),
-- поле "Название" - выбор из фирм-клиентов (FormMyCombobox_Select).
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [EditorID], [MainTable], [FieldID], [FormNameEdit], [SQL_Catalog], [SQL_Form])
VALUES (19, 1, 1, 16, 'Контрагенты со счетами', 'Карточка контрагента в форме программы (вкладка Счета)', 1, 'menu_clients.png', 'Каталог_Контрагенты_Счета', 0, 'Контрагенты', 'idКонтрагент', 'formКонтрагенты', 'SELECT * FROM [Контрагенты]', '');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue], [RoleID]) VALUES (19, 'frmCatalog', '', 'ReadOnly', 'False', 0);
