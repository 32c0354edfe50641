-- Run for every summary before its cube template: (re)creates the fact table of summary <!SUMMARY_ID/>.
DROP TABLE IF EXISTS <!TABLE_NAME/>
GO
CREATE TABLE <!TABLE_NAME/> (SummaryID int NOT NULL)
GO
