-- Каталоги и записи (J5-J10): таблицы меню "Результаты контактов", "Клиенты" и "Журнал звонков"
-- и справочники для списков формы formРезультаты (представления Combobox_ALL_* - в базе интерфейса).

CREATE TABLE [Фирмы] (
    [idФирма] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Фирма] TEXT,
    [Город] TEXT,
    [Телефон] TEXT,
    [Категория] TEXT,
    [ДатаСоздания] DATETIME
);

CREATE TABLE [КонтЛица] (
    [idКонтЛицо] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ФИО] TEXT,
    [idФирма] INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE [ВидыКонтакта] (
    [idВидКонтакта] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ВидКонтакта] TEXT
);

CREATE TABLE [СпособыКонтакта] (
    [idСпособКонтакта] INTEGER PRIMARY KEY AUTOINCREMENT,
    [СпособКонтакта] TEXT
);

CREATE TABLE [Менеджеры] (
    [idМенеджер] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Менеджер] TEXT
);

CREATE TABLE [РезультатСтатусы] (
    [idРезультатСтатус] INTEGER PRIMARY KEY AUTOINCREMENT,
    [РезультатСтатус] TEXT
);

-- Поля формы formРезультаты (001): имена колонок = имена (My_Name) её полей.
CREATE TABLE [Результаты] (
    [idРезультатКонтакта] INTEGER PRIMARY KEY AUTOINCREMENT,
    [РезультатКонтакта] TEXT,
    [ДатаКонтакта] DATETIME,
    [ДатаСледКонтакта] DATETIME,
    [ОписаниеСледКонтакта] MEMO,
    [idФирма] INTEGER NOT NULL DEFAULT 0,
    [idКонтЛицо] INTEGER NOT NULL DEFAULT 0,
    [idВидКонтакта] INTEGER NOT NULL DEFAULT 0,
    [idСпособКонтакта] INTEGER NOT NULL DEFAULT 0,
    [idСпособСледКонтакта] INTEGER NOT NULL DEFAULT 0,
    [idМенеджер] INTEGER NOT NULL DEFAULT 0,
    [idРезультатСтатус] INTEGER NOT NULL DEFAULT 0,
    [Категория] TEXT
);

-- Журнал звонков: строк больше, чем Page_Size меню, - постраничный вывод и урезание пробной версии.
CREATE TABLE [Звонки] (
    [idЗвонок] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Телефон] TEXT,
    [ДатаЗвонка] DATETIME,
    [Минут] INTEGER NOT NULL DEFAULT 0
);

INSERT INTO [Фирмы] ([Фирма], [Город], [Телефон], [Категория], [ДатаСоздания]) VALUES ('ООО Ромашка', 'Москва', '+7 495 100-00-01', 'Клиенты\Опт', '2024-01-10 00:00:00');
INSERT INTO [Фирмы] ([Фирма], [Город], [Телефон], [Категория], [ДатаСоздания]) VALUES ('АО Василёк', 'Казань', '+7 843 200-00-02', 'Клиенты\Розница', '2024-02-15 00:00:00');
INSERT INTO [Фирмы] ([Фирма], [Город], [Телефон], [Категория], [ДатаСоздания]) VALUES ('ИП Лютиков', 'Москва', '+7 495 300-00-03', 'Партнёры', '2024-03-20 00:00:00');

INSERT INTO [КонтЛица] ([ФИО], [idФирма]) VALUES ('Иванов Иван', 1);
INSERT INTO [КонтЛица] ([ФИО], [idФирма]) VALUES ('Петрова Анна', 2);
INSERT INTO [КонтЛица] ([ФИО], [idФирма]) VALUES ('Лютиков Пётр', 3);

INSERT INTO [ВидыКонтакта] ([ВидКонтакта]) VALUES ('Входящий');
INSERT INTO [ВидыКонтакта] ([ВидКонтакта]) VALUES ('Исходящий');

INSERT INTO [СпособыКонтакта] ([СпособКонтакта]) VALUES ('Телефон');
INSERT INTO [СпособыКонтакта] ([СпособКонтакта]) VALUES ('Встреча');
INSERT INTO [СпособыКонтакта] ([СпособКонтакта]) VALUES ('Почта');

INSERT INTO [Менеджеры] ([Менеджер]) VALUES ('Сидоров');
INSERT INTO [Менеджеры] ([Менеджер]) VALUES ('Кузнецова');

INSERT INTO [РезультатСтатусы] ([РезультатСтатус]) VALUES ('Открыт');
INSERT INTO [РезультатСтатусы] ([РезультатСтатус]) VALUES ('Закрыт');

INSERT INTO [Результаты] ([РезультатКонтакта], [ДатаКонтакта], [ДатаСледКонтакта], [ОписаниеСледКонтакта], [idФирма], [idКонтЛицо], [idВидКонтакта], [idСпособКонтакта], [idСпособСледКонтакта], [idМенеджер], [idРезультатСтатус], [Категория])
VALUES ('Договорились о поставке', '2024-04-01 10:00:00', '2024-04-08 10:00:00', 'Отправить договор', 1, 1, 2, 1, 3, 1, 1, 'Глава 1\Параграф 2');
INSERT INTO [Результаты] ([РезультатКонтакта], [ДатаКонтакта], [ДатаСледКонтакта], [ОписаниеСледКонтакта], [idФирма], [idКонтЛицо], [idВидКонтакта], [idСпособКонтакта], [idСпособСледКонтакта], [idМенеджер], [idРезультатСтатус], [Категория])
VALUES ('Запросили прайс', '2024-04-02 12:30:00', '2024-04-05 09:00:00', 'Выслать прайс', 2, 2, 1, 3, 3, 2, 1, 'Россия\Москва');
INSERT INTO [Результаты] ([РезультатКонтакта], [ДатаКонтакта], [ДатаСледКонтакта], [ОписаниеСледКонтакта], [idФирма], [idКонтЛицо], [idВидКонтакта], [idСпособКонтакта], [idСпособСледКонтакта], [idМенеджер], [idРезультатСтатус], [Категория])
VALUES ('Встреча перенесена', '2024-05-03 15:00:00', '2024-05-10 15:00:00', 'Позвонить', 3, 3, 2, 2, 1, 1, 2, 'Россия\Казань');

-- 60 звонков: 1..60
WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 60)
INSERT INTO [Звонки] ([Телефон], [ДатаЗвонка], [Минут])
SELECT '+7 900 000-00-' || substr('0' || i, -2), datetime('2024-06-01 09:00:00', '+' || i || ' hours'), i % 7 FROM n;

-- Быстрый поиск каталога (поле txtFind): ранее введённые строки для автодополнения.
INSERT INTO [MyData_BUFFER] ([Buffer], [ControlName]) VALUES ('Ромашка', 'txtFind');
INSERT INTO [MyData_BUFFER] ([Buffer], [ControlName]) VALUES ('прайс', 'txtFind');
INSERT INTO [MyData_BUFFER] ([Buffer], [ControlName]) VALUES ('Москва', 'txtFind');

-- Те же списки и в рабочей базе (запрос представления выполняется на соединении меню).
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
