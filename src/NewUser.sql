CREATE TABLE PasswordKeeper (GroupName TEXT, Title TEXT, UserName TEXT, Password TEXT, Link TEXT, Memo TEXT);
CREATE TABLE PhoneBook (Name TEXT, Phone TEXT, Address TEXT);
