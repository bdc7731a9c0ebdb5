-- Tables and look-up rows that the item master screen (src/ICItems*.vb) reads and writes.
-- Load into an empty database on a server started with lower_case_table_names=1.
create table icitems (
  itemid int auto_increment primary key,
  itemcode varchar(30), itemnumber double, olditemcode varchar(30), itemdesc varchar(200),
  aliasname1 varchar(200), aliasname2 varchar(200), aliasname3 varchar(200), aliasname4 varchar(200),
  ctrlcode varchar(10), itemtypecode int, itemtypedesc varchar(100), brandcode int, branddesc varchar(100),
  catecode int, catedesc varchar(100), hscode varchar(20), pkngunit varchar(20), packsize double,
  mtrspctn double, wtpunit double, unitwt double, unitwidth double, unitlength double,
  minstock double, maxstock double, reordlevel double, propcostrate double, refitemcode varchar(30),
  inactive int, inactuser varchar(30), inactdttm varchar(30), iscancel int, cancuser varchar(30), cancdttm varchar(30),
  entruser varchar(30), entrdttm varchar(30), updtuser varchar(30), updtdttm varchar(30)
);
create table icitemrate (itemcode varchar(30), brancode int, brancurrency varchar(10),
  prprice double, whprice double, staxpct double, iscancel int);
create table ictran (itemcode varchar(30), iscancel int);
create table adbranches (brancode int primary key, brandesc varchar(100), brancurrency varchar(10));
create table icitemctrls (ctrlcode varchar(10) primary key, ctrldesc varchar(100), iscancel int);
create table icitembrands (brandcode int primary key, branddesc varchar(100), iscancel int);
create table icitemcate (catecode int primary key, catedesc varchar(100), iscancel int);
create table icitemtypes (itemtypecode int primary key, itemtypedesc varchar(100), iscancel int);
create table icitemunits (itemunitcode int primary key, itemunitdesc varchar(20), iscancel int);
create table hscode (hscode varchar(20) primary key, hsdesc varchar(200));

insert into adbranches values (1, 'Head Office', 'USD'), (2, 'City Branch', 'EUR');
insert into icitemctrls values ('FG', 'Finished Goods', 0), ('RM', 'Raw Materials', 0);
insert into icitembrands values (1, 'Acme', 0), (2, 'Globex', 0);
insert into icitemcate values (1, 'Hardware', 0), (2, 'Stationery', 0);
insert into icitemtypes values (1, 'Stock Item', 0), (2, 'Service', 0);
insert into icitemunits values (1, 'PCS', 0), (2, 'BOX', 0), (3, 'KG', 0);
insert into hscode values ('8471.30', 'Portable computers'), ('4820.10', 'Notebooks and diaries'),
  ('7318.15', 'Screws and bolts of iron or steel');
