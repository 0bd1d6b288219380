create table chat (id integer primary key autoincrement, login text, message text);
