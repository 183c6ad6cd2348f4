-- The table of Informes.accdb that the program reads (SQLite).
create table listadostemporal (list1 text, list2 text);
