-- RCVMAIL: the reply-mail master that frmEntRcvMaster maintains (sqlite3 '.\rcvMail.db' < rcvMail.sql).
-- Columns stand in the order of the form's INSERT, which has no column list.
CREATE TABLE RCVMAIL (
    CODE     VARCHAR(4),
    NAME     VARCHAR(60),
    COMMAND  VARCHAR(60),
    FILENAME VARCHAR(60)
);
-- Code 0000 is never deleted by the screen, so the table is never left empty.
INSERT INTO RCVMAIL VALUES ('0000', '', '', '');
