-- Отчеты (J19): вкладка "Отчеты" формы formРезультаты (меню 1) - по отчету каждого приложения.
-- ListQueries: запросы через ";"; {имя} - значение поля формы (Parser.FormData). Шаблоны - в Templates\.
INSERT INTO [SET_Reports] ([ReportID], [IsOn], [Application], [ReportName], [ReportTemplate], [ReportDescription], [FormName], [ListQueries], [ReportCategory], [Caption], [Password])
VALUES (30, 1, 'Ms Word', 'Справка о результате контакта', 'Результат.dot', 'Закладки Word из записи', 'formРезультаты', 'SELECT * FROM [Отчет_Результат_qry] WHERE [idРезультатКонтакта] = {idРезультатКонтакта}', 'Результаты', 'Справка о результате контакта', '');
INSERT INTO [SET_Reports] ([ReportID], [IsOn], [Application], [ReportName], [ReportTemplate], [ReportDescription], [FormName], [ListQueries], [ReportCategory], [Caption], [Password])
VALUES (31, 1, 'Ms Excel', 'Результат контакта в Excel', 'Результат.xlt', 'Строки запроса с ячейки A3', 'formРезультаты', 'SELECT [Результат], [Дата], [Фирма], [Сумма] FROM [Отчет_Результат_qry] WHERE [idРезультатКонтакта] = {idРезультатКонтакта}', 'Результаты', 'Результат контакта', '');
INSERT INTO [SET_Reports] ([ReportID], [IsOn], [Application], [ReportName], [ReportTemplate], [ReportDescription], [FormName], [ListQueries], [ReportCategory], [Caption], [Password])
VALUES (32, 1, 'Ms Access', 'Отчет Access по результатам', 'Отчет_Результаты', 'Отчет базы Access', 'formРезультаты', 'Отчет_Результат_qry', 'Результаты', 'Отчет по результатам', '');
INSERT INTO [SET_Reports] ([ReportID], [IsOn], [Application], [ReportName], [ReportTemplate], [ReportDescription], [FormName], [ListQueries], [ReportCategory], [Caption], [Password])
VALUES (33, 1, 'Ms Rdlc', 'Техническое задание', 'Техническое задание.rdlc', 'Отчет RDLC (Form_OpenReports)', 'formРезультаты', 'Отчет_Техническое_задание_qry', 'Результаты', 'Техническое задание', '');
