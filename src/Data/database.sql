-- DataBase.Mdb: the program's settings beside SAD.exe (GetConnection, FrmNew, FrmMain, FrmTFixed).
-- ConnectionToServer: SType 1 = the company databases are Access (Jet) files on this computer.
CREATE TABLE [ConnectionToServer] (
  [SType] tinyint,
  [OnLocalComputer] bit NOT NULL DEFAULT 0,
  [ServerIPAddress] nvarchar(50),
  [ServerName] nvarchar(50),
  [UserName] nvarchar(50),
  [UserPassword] nvarchar(50));
INSERT INTO [ConnectionToServer] VALUES (1, 1, '127.0.0.1', '127.0.0.1', '', '');
-- Files: the company databases FrmNew registers (DataName shown, FileName the path).
CREATE TABLE [Files] (
  [DataName] nvarchar(255),
  [FileName] nvarchar(255),
  [Type] bit NOT NULL DEFAULT 0,
  [SType] tinyint);
-- Tools: caption and width of FrmMain's toolbar buttons, in button order (0 width hides one).
CREATE TABLE [Tools] (
  [Serial_Number] int,
  [Tool_Caption2] nvarchar(255),
  [Tool_Width] float);
INSERT INTO [Tools] VALUES
  (1, 'جدول البيان الموحد', 150),
  (2, 'جدول إجازة الإستيراد', 150),
  (3, 'جدول بوالص الطيران', 150),
  (4, 'جدول بيان التصدير', 150),
  (5, 'جدول الإرساليات', 150),
  (6, 'جدول المفردات', 150),
  (7, 'جدول البنود الجمركية', 150),
  (8, 'جدول الأصناف التجارية', 150),
  (9, 'خروج', 70);
