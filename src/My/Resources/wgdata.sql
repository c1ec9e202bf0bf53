-- The template of every new workgroup file: sqlite3 wgdata.wgd < wgdata.sql
-- Ids are zero-padded text. The row with id '0' in users, computers and messages is the
-- placeholder that the Add methods overwrite; the messages one is marked deleted, sent by and to
-- the first user, so that the lists can show it before the first real message arrives.
CREATE TABLE info (id TEXT PRIMARY KEY, name TEXT, val TEXT);
CREATE TABLE idx (id TEXT PRIMARY KEY, table_name TEXT, max_id TEXT);
CREATE TABLE users (id TEXT PRIMARY KEY, name TEXT, pw TEXT, computer_id TEXT, role TEXT, status TEXT);
CREATE TABLE computers (id TEXT PRIMARY KEY, name TEXT, lan_ip TEXT, web_ip TEXT);
CREATE TABLE messages (id TEXT PRIMARY KEY, first_name TEXT, last_name TEXT, phone TEXT, company TEXT,
    notes TEXT, date_sent DATETIME, date_read DATETIME, sender_id TEXT, receiver_id TEXT,
    confirmation_sent TEXT, confirmation_read TEXT, archive_status TEXT);
INSERT INTO info VALUES ('0000000001', 'workgroup_name', ''), ('0000000002', 'admin_id', '');
INSERT INTO idx VALUES ('0000000001', 'users', '0000000000'), ('0000000002', 'messages', '0000000000'),
    ('0000000003', 'computers', '0000000000');
INSERT INTO users (id, status) VALUES ('0', '0');
INSERT INTO computers (id) VALUES ('0');
INSERT INTO messages (id, date_sent, sender_id, receiver_id, archive_status)
    VALUES ('0', '2000-01-01 00:00:00', '0000000001', '0000000001', 'deleted');
