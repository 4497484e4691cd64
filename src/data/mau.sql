-- mau.mdb: the empty template of a period's data file data\B14MMYY.t<unit>.
create table hdata (dv text, dong integer, C3 double, C4 double, C5 double, C6 double, C7 double, C8 double, id integer primary key autoincrement);
create table tdata (dv text, dong integer, C3 double, C4 double, C5 double, C6 double, C7 double, C8 double, id integer primary key autoincrement);
create table haicap (dv text, dong integer, C3 double, C4 double, C5 double, C6 double, C7 double, C8 double, id integer);
create table inloi (dv text, dong integer, loi text);
create table xoay (dv text, cot integer, D1 double, D2 double, D3 double, D4 double);
-- haicap.id is numbered on insert when none is given, as an AutoNumber without a unique index.
create trigger haicap_id after insert on haicap when new.id is null begin update haicap set id = (select ifnull(max(id), 0) + 1 from haicap) where rowid = new.rowid; end;
