-- Запуск и главное окно (J1-J4), регистрация (J24): кнопки MyForm_Main и адрес сервера лицензий.
INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (0,'MyForm_Main','But_Buy','True');
INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (0,'MyForm_Main','But_Support','True');
INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (0,'MyForm_Main','But_Sync','True');
INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (0,'MyForm_Main','But_Reg','True');
INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (0,'Reg','Reg.WebSite','http://127.0.0.1:8026/');
