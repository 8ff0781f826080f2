-- Техподдержка (кнопка Support -> меню "Техподдержка проекта" -> MyForm_Support), сообщения Email и SMS,
-- настройки почты и SMS (PageEmailSMS). Меню 40-49. Таблицы - в рабочей базе (соединение 1).

INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [MainTable], [FieldID], [FormNameEdit], [EditorID])
VALUES (40, 1, 1, 40, 'Техподдержка проекта', 'Обращения в техподдержку', 1, 'support.png', 'Каталог_SUPPORT', 'SUPPORT_Tickets', 'SupportID', 'MyForm_Support', 1);
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [MainTable], [FieldID], [FormNameEdit], [EditorID])
VALUES (41, 0, 1, 41, 'Переписка по обращению', 'Сообщения обращения (PageTalks)', 1, '', 'Каталог_SUPPORT_Message', 'SUPPORT_Tickets_Message', 'MessageID', '-', 0);
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [MainTable], [FieldID], [FormNameEdit], [EditorID])
VALUES (42, 1, 1, 42, 'Сообщения Email', 'Отправленные письма', 1, 'email.png', 'КЛИЕНТЫ_Сообщения_Email', 'КЛИЕНТЫ_Сообщения_Email', 'EmailID', 'MyForm_Email', 1);
INSERT INTO [SET_Menu] ([MenuID], [IsOn], [ConnectionID], [Pos], [MenuName], [MenuNotes], [ProgramID], [Image], [Tag], [MainTable], [FieldID], [FormNameEdit], [EditorID])
VALUES (43, 1, 1, 43, 'Сообщения SMS', 'Отправленные SMS', 1, 'sms.png', 'КЛИЕНТЫ_Сообщения_SMS', 'КЛИЕНТЫ_Сообщения_SMS', 'SmsID', 'MyForm_SMS', 1);

-- Обращения и сообщения правятся и добавляются (EditorID 1 - полная верхняя панель; без ReadOnly меню только для чтения).
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (40, 'frmCatalog', 'Menu', 'ReadOnly', 'False');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (42, 'frmCatalog', 'Menu', 'ReadOnly', 'False');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (43, 'frmCatalog', 'Menu', 'ReadOnly', 'False');

-- Колонки переписки (PageTalks: PageDataGrid.Setting по тегу Каталог_SUPPORT_Message)
-- Сообщения правятся в самой сетке (FormNameEdit '-'); новое получает обращение из поля SupportID формы и дату.
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly], [DefaultValue]) VALUES ('Каталог_SUPPORT_Message', 1, 'DateCreated', 'Дата', 140, 0, 'Now()');
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [Width], [IsReadOnly]) VALUES ('Каталог_SUPPORT_Message', 2, 'Message', 'Сообщение', 400, 0);
INSERT INTO [SET_Columns] ([GroupID], [Pos], [ColumnName], [DisplayName], [DefaultValue], [ColumnStyle]) VALUES ('Каталог_SUPPORT_Message', 3, 'SupportID', 'SupportID', '{SupportID}', 2);

-- Почта: SMTP-приёмник stubs/Servers (StubServers.exe smtp 2525 DIR); пароль шифруется при сохранении (Save.Properties).
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_Is_SMTP', 'Email_Is_SMTP', 'True');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_ExchangeServer', 'Email_ExchangeServer', '');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_ServerHost', 'Email_ServerHost', '127.0.0.1');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_ServerPort', 'Email_ServerPort', '2525');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_ServerUserName', 'Email_ServerUserName', 'sender@mail.example');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'Email_ServerPassword', 'Email_ServerPassword', 'smtp-stub');
-- SMS: шлюз stubs/Servers (StubServers.exe sms 8025 DIR), логин и пароль, которые он принимает.
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'sms_server', 'sms_server', 'http://127.0.0.1:8025');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'sms_login', 'sms_login', 'galdelix');
INSERT INTO [SET_Properties] ([MenuID], [FormName], [ControlName], [PropertyName], [PropertyValue]) VALUES (0, 'PageEmailSMS', 'sms_password', 'sms_password', 'sms-stub');

-- Списки MyForm_Support (MyComboBox "Combobox_ALL_<поле>"), запросы идут в рабочую базу.
CREATE VIEW [Combobox_ALL_ProjectID] AS SELECT [ProjectID], [Project] FROM [SUPPORT_Projects];
CREATE VIEW [Combobox_ALL_StatusID] AS SELECT [StatusID], [Status] FROM [SUPPORT_Status];
CREATE VIEW [Combobox_ALL_RatingID] AS SELECT [RatingID], [Rating] FROM [SUPPORT_Rating];
CREATE VIEW [Combobox_ALL_UserID] AS SELECT [UserID], [UserName] FROM [Adm_LoginUsers];
