-- POS.dat (with schema.sql): the rows FrmNew copies into every new company database.
-- Constants.UserName must be MdlConnection's STitle, which GeneralConnection checks.
INSERT INTO [ACC_Y] ([Money], [RMoney], [PMoney], [SolM], [SolN], [SolO], [UUID]) VALUES
  ('دولار أمريكي', 'USD', 'سنت', 1, 1, 100, 'pos-acc_y-1');
INSERT INTO [Card1] ([City], [RCity], [Money], [RMoney], [SolM]) VALUES
  ('سورية', 'SY', 'ليرة سورية', 'SYP', 1),
  ('لبنان', 'LB', 'ليرة لبنانية', 'LBP', 1),
  ('الأردن', 'JO', 'دينار أردني', 'JOD', 1),
  ('الصين', 'CN', 'يوان صيني', 'CNY', 1),
  ('الولايات المتحدة', 'US', 'دولار أمريكي', 'USD', 1);
INSERT INTO [Card2] ([T], [RT]) VALUES
  ('نقل بحري', '1'), ('نقل بالسكك الحديدية', '2'), ('نقل بري', '3'), ('نقل جوي', '4');
INSERT INTO [Card3] ([T], [RT]) VALUES
  ('مستودع عام', '1'), ('مستودع خاص', '2');
INSERT INTO [Card4] ([T], [RT], [RT1]) VALUES
  ('صناديق', 'BX', 'BX'), ('كراتين', 'CT', 'CT'), ('أكياس', 'BG', 'BG'), ('طرود', 'PK', 'PK');
INSERT INTO [Card5] ([T], [RT]) VALUES
  ('كيلوغرام', 'KGM'), ('قطعة', 'PCE'), ('لتر', 'LTR'), ('متر', 'MTR');
INSERT INTO [Card6] ([T1], [RT1], [T2], [RT2], [RT3]) VALUES
  ('مديرية جمارك دمشق', '01', 'أمانة جمارك مطار دمشق', '11', '0111'),
  ('مديرية جمارك حلب', '02', 'أمانة جمارك مطار حلب', '21', '0221');
INSERT INTO [Card7] ([NumP], [Desc], [Fee], [SView]) VALUES
  (1, 'الرسم الجمركي', '', 'نعم'),
  (2, 'رسم الإنفاق الاستهلاكي', '', 'نعم'),
  (3, 'رسوم أخرى', '', 'نعم');
INSERT INTO [Constants] ([Check0], [Check1], [Check2], [Check3], [Check4], [Check5], [Check6], [Check7], [Check8], [Check9], [Check10], [Check11], [Check12], [Check13], [Check14], [Check15], [Check16], [Check17], [Check18], [Check19], [Check20], [Check21], [Check22], [Check23], [Check24], [Check25], [Check26], [Check27], [Check28], [Check29], [Check30], [Check31], [Check32], [Check33], [Check34], [Check35], [Check36], [Check37], [Check38], [Check39], [LCode], [FCountry], [TCountry], [KindR], [Money], [SalePrice], [SalePriceE], [PurPrice], [PurPriceE], [Code1], [Name1], [Code2], [Name2], [Code3], [Name3], [Code4], [Name4], [NumCode1], [NumCode2], [NumCode3], [NumCode4], [UserName], [Title1], [Title2], [Title3], [Digits], [SDataBase], [UUID]) VALUES
  (0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', 'سورية', 'سورية', '1', 'دولار أمريكي', '#,##0.00', '#,##0.00', '#,##0.00', '#,##0.00', '', '', '', '', '', '', '', '', 0, 0, 0, 0, 'AL FENRITEC.NET FOR SAD', '', '', '', 2, '', 'pos-constants-1');
INSERT INTO [Items1] ([Lines], [Code], [SDesc], [Fee], [DescE], [Soler], [UUID]) VALUES
  ('0901', '0901.11.00', 'بن أخضر', '5', 'Green coffee', 0, 'pos-items1-1'),
  ('8471', '8471.30.00', 'حاسب محمول', '5', 'Laptop computer', 0, 'pos-items1-2');
INSERT INTO [Items2] ([I_UUID], [Lines], [Code], [Item], [ItemE], [Soler]) VALUES
  ('pos-items1-1', '0901', '0901.11.00', 'بن أخضر برازيلي', 'Brazilian green coffee', 0),
  ('pos-items1-2', '8471', '8471.30.00', 'حاسب محمول 15 إنش', '15-inch laptop computer', 0);
