-- chung.mdb: the units, the rows of form 14, its check rules and the unit's settings.
create table dv (ma text primary key, noidung text);
insert into dv values ('01', 'Huyện An Bình');
insert into dv values ('02', 'Huyện Phú Yên');
insert into dv values ('03', 'Thị xã Sơn Tây');

-- One row per row of the form; "*" marks a cell that takes no entry.
create table nen14 (madong integer primary key, chitieu text, C3 text, C4 text, C5 text, C6 text, C7 text, C8 text);
insert into nen14 values (1, 'Tổng số', '', '', '', '', '', '');
insert into nen14 values (2, 'Chia ra: Khu vực thành thị', '', '', '', '', '', '');
insert into nen14 values (3, 'Khu vực nông thôn', '', '', '', '', '', '');
insert into nen14 values (4, 'Số đơn vị báo cáo', '', '', '*', '*', '*', '*');

-- mqt: a condition that is true for wrong data; mqtp: the rest of the where clause.
-- A rule beginning with D is checked per unit and column on table xoay.
create table quitac14 (mqt text, mqtp text);
insert into quitac14 values ('C3<C4', '');
insert into quitac14 values ('C5>C3', 'and dong=1');
insert into quitac14 values ('D1<D2+D3', '');

create table thongtin (tenbieu text, xdonvi text, xcoquan text, xtendonvi text, lapbieu text, lanhdao text, tlapbieu text, tlanhdao text);
insert into thongtin values ('BÁO CÁO THỐNG KÊ BIỂU 14', '01', 'Cục Thống kê', 'tỉnh Hà Tây', 'Người lập biểu', 'Thủ trưởng đơn vị', 'Nguyễn Văn An', 'Trần Thị Bình');
