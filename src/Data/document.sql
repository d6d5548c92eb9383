-- Document.dat: the customs tariff ([Customs]) that FrmOA2, FrmON2, FrmOL2 and FrmAM01 read.
-- Fee1..Fee6 are text, as FrmON2 writes them.
CREATE TABLE [Customs] (
  [Number] INTEGER PRIMARY KEY AUTOINCREMENT,
  [NumP] int,
  [Lines] nvarchar(10),
  [Code] nvarchar(15),
  [DescA] nvarchar(255),
  [DescE] nvarchar(255),
  [NoteA] nvarchar(255),
  [NoteE] nvarchar(255),
  [Type] nvarchar(50),
  [Fee1] nvarchar(50),
  [Fee2] nvarchar(50),
  [Fee3] nvarchar(50),
  [Fee4] nvarchar(50),
  [Fee5] nvarchar(50),
  [Fee6] nvarchar(50));
INSERT INTO [Customs] ([NumP], [Lines], [Code], [DescA], [DescE], [NoteA], [NoteE], [Type], [Fee1], [Fee2], [Fee3], [Fee4], [Fee5], [Fee6]) VALUES
  (1, '0101', '0101.21.00', 'خيول أصيلة للتربية', 'Pure-bred breeding horses', '', '', 'رأس', '1', '', '', '', '', ''),
  (2, '0901', '0901.11.00', 'بن غير محمص وغير منزوع الكافيين', 'Coffee, not roasted, not decaffeinated', '', '', 'كغ', '5', '', '', '', '', ''),
  (3, '1006', '1006.30.00', 'أرز نصف مبيض أو مبيض كلياً', 'Semi-milled or wholly milled rice', '', '', 'كغ', '1', '', '', '', '', ''),
  (4, '8471', '8471.30.00', 'آلات معالجة معطيات آلية محمولة', 'Portable automatic data-processing machines', '', '', 'قطعة', '5', '', '', '', '', ''),
  (5, '8703', '8703.23.00', 'سيارات سياحية سعة محركها بين 1500 و3000 سم3', 'Motor cars, cylinder capacity 1500-3000 cc', '', '', 'قطعة', '40', '', '', '', '', '');
