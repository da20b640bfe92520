-- Database of the payment reminders: receivables, sent history, template values and the
-- interest rate table, in the plainest SQL; the SQL Server stand-in applies it at its start.
CREATE TABLE IF NOT EXISTS Receivables (
    InvoiceId int NOT NULL PRIMARY KEY,
    InvoiceNumber nvarchar(50) NOT NULL,
    IssueDate datetime NOT NULL,
    DueDate datetime NOT NULL,
    CustomerId int NOT NULL,
    Customer nvarchar(200) NOT NULL,
    Email nvarchar(200) NULL,
    Phone nvarchar(50) NULL,
    ReminderDays int NOT NULL DEFAULT 0,
    Balance money NOT NULL,
    Amount money NOT NULL,
    CurrencyBalance money NOT NULL,
    CurrencyAmount money NOT NULL,
    Currency nvarchar(3) NOT NULL,
    Attachment nvarchar(260) NULL,
    RemindedEmail datetime NULL,
    RemindedSms datetime NULL
);
CREATE TABLE IF NOT EXISTS SentLog (
    Id int NOT NULL PRIMARY KEY,
    SentAt datetime NOT NULL,
    Kind nvarchar(10) NOT NULL,
    Status nvarchar(100) NOT NULL,
    InvoiceId int NULL,
    InvoiceNumber nvarchar(400) NOT NULL,
    Customer nvarchar(200) NULL,
    Recipient nvarchar(200) NULL,
    DueDate datetime NULL,
    Delay int NOT NULL DEFAULT 0,
    Amount money NOT NULL DEFAULT 0,
    OriginalAmount money NOT NULL DEFAULT 0,
    SmsId nvarchar(50) NULL,
    Workstation nvarchar(100) NULL
);
CREATE TABLE IF NOT EXISTS TemplateValues (
    Name nvarchar(50) NOT NULL PRIMARY KEY,
    Value nvarchar(400) NOT NULL
);
CREATE TABLE IF NOT EXISTS SlownikiSpadkuOdpisuWartosci (
    DataObowiazywania datetime NOT NULL PRIMARY KEY,
    SpadekOdpisuWartosci money NOT NULL
);
CREATE TABLE IF NOT EXISTS BankAccounts (
    Company nvarchar(100) NOT NULL,
    Account nvarchar(100) NOT NULL,
    Kind nvarchar(10) NOT NULL,
    Active bit NOT NULL DEFAULT 1
);
