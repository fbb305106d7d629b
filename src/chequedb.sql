-- The program's database: the build turns this into chequedb.mdb beside the exe.
CREATE TABLE CoDetails (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoName TEXT, CoAddress TEXT, CoTel TEXT, CoFax TEXT, CoEmail TEXT, LogoDir TEXT);
CREATE TABLE Recipients (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT, StreetAddress TEXT, City TEXT, State TEXT, ZipCode TEXT, Country TEXT, TelNo TEXT, FaxNo TEXT, Email TEXT);
CREATE TABLE BankDetails (ID INTEGER PRIMARY KEY AUTOINCREMENT,
  BankName TEXT, BankCode TEXT, AccNo TEXT, Branch TEXT, BankAdd TEXT, ChequeRunNo TEXT, Notes TEXT,
  AmountLanguage TEXT, ChequeImgPath TEXT, PrinterName TEXT, Orientation INTEGER,
  ChequeWidth INTEGER, ChequeHeight INTEGER, ChequeTop INTEGER, ChequeLeft INTEGER,
  DateType INTEGER, DateLeft INTEGER, DateTop INTEGER, DateWidth INTEGER, DateFont TEXT, DateFontSize INTEGER, DateFontStyle INTEGER,
  RecipientLeft INTEGER, RecipientTop INTEGER, RecipientWidth INTEGER, RecipientFont TEXT, RecipientFontSize INTEGER, RecipientFontStyle INTEGER,
  AmountLeft INTEGER, AmountTop INTEGER, AmountWidth INTEGER, AmountFont TEXT, AmountFontSize INTEGER, AmountFontStyle INTEGER,
  Word1Left INTEGER, Word1Top INTEGER, Word1Width INTEGER, Word1Font TEXT, Word1FontSize INTEGER, Word1FontStyle INTEGER,
  Word2Left INTEGER, Word2Top INTEGER, Word2Width INTEGER, Word2Font TEXT, Word2FontSize INTEGER, Word2FontStyle INTEGER,
  SDateD1Left INTEGER, SDateD1Top INTEGER, SDateD1Width INTEGER, SDateD2Left INTEGER, SDateD2Top INTEGER, SDateD2Width INTEGER,
  SDateM1Left INTEGER, SDateM1Top INTEGER, SDateM1Width INTEGER, SDateM2Left INTEGER, SDateM2Top INTEGER, SDateM2Width INTEGER,
  SDateY1Left INTEGER, SDateY1Top INTEGER, SDateY1Width INTEGER, SDateY2Left INTEGER, SDateY2Top INTEGER, SDateY2Width INTEGER,
  SDateY3Left INTEGER, SDateY3Top INTEGER, SDateY3Width INTEGER, SDateY4Left INTEGER, SDateY4Top INTEGER, SDateY4Width INTEGER,
  SDateFont TEXT, SDateFontSize INTEGER, SDateFontStyle INTEGER,
  PrintMemo INTEGER, MemoLeft INTEGER, MemoTop INTEGER, MemoWidth INTEGER, MemoFont TEXT, MemoFontSize INTEGER, MemoFontStyle INTEGER,
  SecureStyle INTEGER, SecureChar TEXT);
CREATE TABLE usersinfo (ID INTEGER PRIMARY KEY, pID TEXT);
