-- The schema of data.mdb as the program first expects it; Form1_Load adds the other columns and
-- the tiaomashuju table.
CREATE TABLE [danhao] (
  [id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [danhao] nVarChar(250),
  [time] DateTime DEFAULT (datetime('now', 'localtime')),
  [remark] nVarChar(250)
);
