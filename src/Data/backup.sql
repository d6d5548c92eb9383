-- Backup.dat (with schema.sql): the template Module05 copies for "copy the database to an Access
-- file". Its Card7 also has the column [View] that Add_To_Other_File writes.
ALTER TABLE [Card7] ADD COLUMN [View] nvarchar(3);
