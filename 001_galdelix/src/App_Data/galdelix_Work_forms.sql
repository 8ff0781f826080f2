-- Формы записи (J11-J13): контрагенты со справочником банков, вкладки Свойства, Архив, Анализ, Банки, Документы.
CREATE TABLE [Банки] (
    [idБанк] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Название банка] TEXT,
    [БИК] TEXT
);

CREATE TABLE [Контрагенты] (
    [idКонтрагент] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Название] TEXT,
    [idБанк] INTEGER,
    [Email] TEXT,
    [Сумма] CURRENCY,
    [ДатаДоговора] DATETIME
);

-- Счета контрагента (PageBank): idФирма - код контрагента.
CREATE TABLE [Каталог_Вкладка_Банки] (
    [idСчет] INTEGER PRIMARY KEY AUTOINCREMENT,
    [idФирма] INTEGER,
    [idБанк] INTEGER,
    [Название банка] TEXT,
    [Счет] TEXT,
    [Комментарий] MEMO
);

-- Вкладка Свойства (PageProperties): свойства записи ParentID пункта меню MenuID.
CREATE TABLE [ВСЕ_Свойства] (
    [СвойствоID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ParentID] INTEGER,
    [MenuID] INTEGER,
    [Свойство] TEXT,
    [Значение] TEXT
);

-- Вкладка Анализ (PageAnalyse): проводки записи и образцы проводок.
CREATE TABLE [АНАЛИЗ проводки] (
    [ФинансыID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ParentID] INTEGER,
    [MenuID] INTEGER,
    [idТипДок] INTEGER,
    [Nдок] INTEGER,
    [Дата] DATETIME,
    [Вкл] BIT NOT NULL DEFAULT 1,
    [СчетДебет] INTEGER,
    [СчетКредит] INTEGER,
    [Сумма] CURRENCY,
    [Описание] TEXT
);

CREATE TABLE [АНАЛИЗ примеры] (
    [ПримерID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Группа] TEXT,
    [Описание] TEXT,
    [СчетДебет] INTEGER,
    [СчетКредит] INTEGER
);

-- Вкладка Документы (PageDocuments) и файлы архива (PageArcFiles, GroupID - имя пункта меню).
CREATE TABLE [Документы] (
    [idДокумент] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Документ] TEXT,
    [Дата] DATETIME,
    [Примечание] MEMO
);

-- SUPPORT_Files: файлы архива (PageArcFiles, по GroupID) и файлы заявок техподдержки (по SupportID).
CREATE TABLE [SUPPORT_Files] (
    [FileID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SupportID] INTEGER DEFAULT 0,
    [FileName] TEXT,
    [Notes] MEMO,
    [GroupID] TEXT,
    [DateCreated] DATETIME
);

-- Списки и автозаполнение полей контрагента (MyComboBox, MyTextbox).
CREATE VIEW [AutoComplete_Название] AS
SELECT DISTINCT [Название]
FROM [Контрагенты];

INSERT INTO [Банки] ([idБанк], [Название банка], [БИК]) VALUES (1, 'Альфа-Банк', '044525593');
INSERT INTO [Банки] ([idБанк], [Название банка], [БИК]) VALUES (2, 'Сбербанк', '044525225');
INSERT INTO [Банки] ([idБанк], [Название банка], [БИК]) VALUES (3, 'ВТБ', '044525187');

INSERT INTO [Контрагенты] ([idКонтрагент], [Название], [idБанк], [Email], [Сумма], [ДатаДоговора]) VALUES (1, 'ООО Ромашка', 2, 'info@romashka.ru', 1500.5, '2024-03-15 00:00:00');
INSERT INTO [Контрагенты] ([idКонтрагент], [Название], [idБанк], [Email], [Сумма], [ДатаДоговора]) VALUES (2, 'ИП Иванов', 1, 'ivanov@mail.ru', 300, NULL);

INSERT INTO [Каталог_Вкладка_Банки] ([idФирма], [idБанк], [Название банка], [Счет], [Комментарий]) VALUES (1, 2, 'Сбербанк', '40702810900000000001', 'Основной счёт');
INSERT INTO [Каталог_Вкладка_Банки] ([idФирма], [idБанк], [Название банка], [Счет], [Комментарий]) VALUES (1, 3, 'ВТБ', '40702810500000000002', 'Валютный счёт');
INSERT INTO [Каталог_Вкладка_Банки] ([idФирма], [idБанк], [Название банка], [Счет], [Комментарий]) VALUES (2, 1, 'Альфа-Банк', '40802810100000000003', '');

INSERT INTO [ВСЕ_Свойства] ([ParentID], [MenuID], [Свойство], [Значение]) VALUES (1, 10, 'ИНН', '7701234567');
INSERT INTO [ВСЕ_Свойства] ([ParentID], [MenuID], [Свойство], [Значение]) VALUES (1, 10, 'КПП', '770101001');
INSERT INTO [ВСЕ_Свойства] ([ParentID], [MenuID], [Свойство], [Значение]) VALUES (2, 10, 'ИНН', '500100732259');
-- Свойства результатов контактов (меню 1): "Добавить" вкладки Свойства предлагает их названия.
INSERT INTO [ВСЕ_Свойства] ([ParentID], [MenuID], [Свойство], [Значение]) VALUES (1, 1, 'Телефон', '+7 495 100-00-01');
INSERT INTO [ВСЕ_Свойства] ([ParentID], [MenuID], [Свойство], [Значение]) VALUES (2, 1, 'Email', 'price@firm.example');

INSERT INTO [АНАЛИЗ проводки] ([ParentID], [MenuID], [idТипДок], [Nдок], [Дата], [Вкл], [СчетДебет], [СчетКредит], [Сумма], [Описание]) VALUES (1, 12, 0, 1, '2024-03-20 00:00:00', 1, 5100000, 6200000, 1500.5, 'Оплата по счету 15');
INSERT INTO [АНАЛИЗ проводки] ([ParentID], [MenuID], [idТипДок], [Nдок], [Дата], [Вкл], [СчетДебет], [СчетКредит], [Сумма], [Описание]) VALUES (2, 12, 0, 2, '2024-04-01 00:00:00', 1, 5000000, 6200000, 300, 'Оплата наличными');

INSERT INTO [АНАЛИЗ примеры] ([Группа], [Описание], [СчетДебет], [СчетКредит]) VALUES ('Оплата', 'Оплата на расчётный счёт', 51, 62);
INSERT INTO [АНАЛИЗ примеры] ([Группа], [Описание], [СчетДебет], [СчетКредит]) VALUES ('Оплата', 'Оплата в кассу', 50, 62);

INSERT INTO [Документы] ([Документ], [Дата], [Примечание]) VALUES ('Договор поставки № 15', '2024-03-15 00:00:00', 'ООО Ромашка');
INSERT INTO [Документы] ([Документ], [Дата], [Примечание]) VALUES ('Акт сверки', '2024-04-01 00:00:00', 'ИП Иванов');

INSERT INTO [SUPPORT_Files] ([FileName], [Notes], [GroupID]) VALUES ('\\Архив\Контрагенты\Договор.docx', 'Договор с ООО Ромашка', 'Контрагенты');
INSERT INTO [SUPPORT_Files] ([FileName], [Notes], [GroupID]) VALUES ('\\Архив\Контрагенты\Реквизиты.txt', 'Реквизиты', 'Контрагенты');

-- Сетка вкладки "Счета" формы контрагента (FormDefault: <тег вкладки>_SELECT по ключу формы).
CREATE VIEW [Каталог_Счета_SELECT] AS
SELECT [idСчет], [idФирма] AS [idКонтрагент], [Название банка], [Счет], [Комментарий]
FROM [Каталог_Вкладка_Банки];

-- Архив меню 19 "Контрагенты со счетами" (форма formКонтрагенты).
INSERT INTO [SUPPORT_Files] ([FileName], [Notes], [GroupID]) VALUES ('\\Архив\Контрагенты со счетами\Выписка.txt', 'Выписка по счетам', 'Контрагенты со счетами');
