-- Test and example data: receivables of two customers, template values and interest rates.
DELETE FROM Receivables; DELETE FROM SentLog; DELETE FROM TemplateValues; DELETE FROM SlownikiSpadkuOdpisuWartosci; DELETE FROM BankAccounts;
INSERT INTO Receivables (InvoiceId, InvoiceNumber, IssueDate, DueDate, CustomerId, Customer, Email, Phone, ReminderDays, Balance, Amount, CurrencyBalance, CurrencyAmount, Currency)
VALUES (1, 'FV/1/2026', datetime(date('now'), '-60 days'), datetime(date('now'), '-40 days'), 10, 'Alpha Ltd', 'alpha@example.com', '+48 600 100 200', 0, 120.50, 120.50, 120.50, 120.50, 'PLN'),
       (2, 'FV/2/2026', datetime(date('now'), '-20 days'), datetime(date('now'), '-5 days'), 10, 'Alpha Ltd', 'alpha@example.com', '+48 600 100 200', 0, 80.00, 100.00, 80.00, 100.00, 'PLN'),
       (3, 'FV/3/2026', datetime(date('now'), '-10 days'), datetime(date('now')), 20, 'Beta SA', 'beta@example.com', '12', 0, 300.00, 300.00, 70.00, 70.00, 'EUR');
INSERT INTO TemplateValues (Name, Value) VALUES ('CompanyName', 'Seller Ltd'), ('BankAccount', 'PL00 1111 2222 3333');
INSERT INTO SlownikiSpadkuOdpisuWartosci (DataObowiazywania, SpadekOdpisuWartosci) VALUES ('2020-01-01 00:00:00', 10.0);
INSERT INTO BankAccounts (Company, Account, Kind, Active) VALUES ('Seller Ltd', 'PL00 1111 2222 3333', 'bank', 1), ('Seller Ltd', 'Cash desk', 'cash', 1);
