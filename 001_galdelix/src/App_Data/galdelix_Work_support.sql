-- Техподдержка (MyForm_Support, PageTalks), сообщения Email (MyForm_Email) и SMS (MyForm_SMS).

CREATE TABLE [SUPPORT_Projects] (
    [ProjectID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Project] TEXT
);

-- StatusID 1 закрывает обращение (DateClosed), 0 открывает снова.
CREATE TABLE [SUPPORT_Status] (
    [StatusID] INTEGER PRIMARY KEY NOT NULL,
    [Status] TEXT
);

CREATE TABLE [SUPPORT_Rating] (
    [RatingID] INTEGER PRIMARY KEY NOT NULL,
    [Rating] TEXT
);

CREATE TABLE [SUPPORT_Tickets] (
    [SupportID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ProjectID] INTEGER DEFAULT 1,
    [Category] TEXT,
    [UserID] INTEGER DEFAULT 0,
    [StatusID] INTEGER DEFAULT 0,
    [RatingID] INTEGER DEFAULT 0,
    [Notes] MEMO,
    [DateCreated] DATETIME,
    [DateModified] DATETIME,
    [DateClosed] DATETIME
);

CREATE TABLE [SUPPORT_Tickets_Message] (
    [MessageID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SupportID] INTEGER DEFAULT 0,
    [UserID] INTEGER DEFAULT 0,
    [Message] MEMO,
    [DateCreated] DATETIME
);

-- SUPPORT_Files: в galdelix_Work_forms.sql (общая с архивом).

CREATE TABLE [КЛИЕНТЫ_Сообщения_Email] (
    [EmailID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [РассылкаID] INTEGER DEFAULT 0,
    [Дата] DATETIME,
    [ОтКого] TEXT,
    [Кому] MEMO,
    [Заголовок] TEXT,
    [Сообщение] MEMO,
    [Файл] TEXT,
    [Статус] MEMO
);

CREATE TABLE [КЛИЕНТЫ_Сообщения_SMS] (
    [SmsID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [КлиентID] INTEGER DEFAULT 0,
    [Дата] DATETIME,
    [ФИО] TEXT,
    [Телефоны] TEXT,
    [Сообщение] MEMO,
    [Статус] MEMO
);

INSERT INTO [SUPPORT_Projects] ([ProjectID], [Project]) VALUES (1, 'galdelix');
INSERT INTO [SUPPORT_Projects] ([ProjectID], [Project]) VALUES (2, 'galdelix Отчёты');
INSERT INTO [SUPPORT_Status] ([StatusID], [Status]) VALUES (0, 'Открыто');
INSERT INTO [SUPPORT_Status] ([StatusID], [Status]) VALUES (1, 'Закрыто');
INSERT INTO [SUPPORT_Status] ([StatusID], [Status]) VALUES (2, 'В работе');
INSERT INTO [SUPPORT_Rating] ([RatingID], [Rating]) VALUES (0, 'Обычный');
INSERT INTO [SUPPORT_Rating] ([RatingID], [Rating]) VALUES (1, 'Важный');
INSERT INTO [SUPPORT_Rating] ([RatingID], [Rating]) VALUES (2, 'Срочный');

INSERT INTO [SUPPORT_Tickets] ([ProjectID], [Category], [UserID], [StatusID], [RatingID], [Notes], [DateCreated], [DateModified], [DateClosed])
VALUES (1, 'Техподдержка проекта\Интерфейс', 2, 0, 1, 'Не открывается отчёт по клиентам', '2024-01-10 09:00:00', '2024-01-10 09:00:00', NULL);
INSERT INTO [SUPPORT_Tickets] ([ProjectID], [Category], [UserID], [StatusID], [RatingID], [Notes], [DateCreated], [DateModified], [DateClosed])
VALUES (1, 'Техподдержка проекта\Интерфейс', 1, 1, 0, 'Добавить колонку телефона в каталог', '2024-01-11 10:30:00', '2024-01-12 12:00:00', '2024-01-12 00:00:00');
INSERT INTO [SUPPORT_Tickets] ([ProjectID], [Category], [UserID], [StatusID], [RatingID], [Notes], [DateCreated], [DateModified], [DateClosed])
VALUES (2, 'Техподдержка проекта\Интерфейс', 2, 2, 2, 'Ошибка при отправке письма', '2024-01-15 14:00:00', '2024-01-15 14:00:00', NULL);

INSERT INTO [SUPPORT_Tickets_Message] ([SupportID], [UserID], [Message], [DateCreated]) VALUES (1, 2, 'Отчёт выдаёт пустой лист', '2024-01-10 09:05:00');
INSERT INTO [SUPPORT_Tickets_Message] ([SupportID], [UserID], [Message], [DateCreated]) VALUES (1, 1, 'Проверьте шаблон в папке Templates', '2024-01-10 11:20:00');
INSERT INTO [SUPPORT_Tickets_Message] ([SupportID], [UserID], [Message], [DateCreated]) VALUES (2, 1, 'Колонка добавлена', '2024-01-12 12:00:00');

INSERT INTO [КЛИЕНТЫ_Сообщения_Email] ([РассылкаID], [Дата], [ОтКого], [Кому], [Заголовок], [Сообщение], [Файл], [Статус])
VALUES (0, '2024-01-20 10:00:00', 'sender@mail.example', 'Тестовый Получатель<client@mail.example>', 'Счёт', 'Счёт во вложении', NULL, 'OK. Письмо отправлено');

INSERT INTO [КЛИЕНТЫ_Сообщения_SMS] ([КлиентID], [Дата], [ФИО], [Телефоны], [Сообщение], [Статус])
VALUES (0, '2024-01-20 10:05:00', 'Иванов Иван', '79001234567', 'Заказ готов', 'OK - 1 SMS, ID - 1');
