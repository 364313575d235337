-- The tables and columns that GARBEMEX's queries name, for MariaDB. sYearTag is empty: these are
-- the current year's tables. cancdate, entrdate and updtdate are text, as the save writes '' and
-- 'yyyyMMdd hh:mm' into them; adposting.postdate is 'yyyyMMdd' text. sunitcode is double, as the form
-- finds a sales unit in its list by Val of the code.
create table if not exists glmast (
  brancode int not null, vochtype varchar(10) not null, vochno varchar(20) not null,
  vochdate date, refno varchar(50), refdate date, remarks varchar(255), remarksheading varchar(100),
  corrcode varchar(15), corrdesc varchar(100), prtyname varchar(100), telno varchar(50),
  spercode varchar(15), sperdesc varchar(100),
  sunitcode int, sunitdesc varchar(100), sunitprefix varchar(10),
  cartamnt double, invdisca double, invdiscp double, advtaxa double, advtaxp double,
  termsncond text, squoteno varchar(20),
  shipterms varchar(100), shipmethod varchar(100), payterms varchar(100), deliverydate date, deliveryplace varchar(100),
  iscancel int, cancuser varchar(20), cancdate varchar(20),
  entruser varchar(20), entrdate varchar(20), updtuser varchar(20), updtdate varchar(20),
  primary key (brancode, vochtype, vochno)
);
create table if not exists ictran (
  brancode int not null, vochtype varchar(10) not null, vochno varchar(20) not null, tranno int not null,
  vochdate date, locacode int, itemcode int, itemdesc varchar(100),
  qty double, qtyc double, qtyp double, rate double, amount double,
  discpct double, discamnt double, staxpct double, staxamnt double, netamnt double,
  invdiscp double, invdisca double, advtaxp double, advtaxa double,
  calccost int, costqty double, costrate double, costamnt double,
  stcktran int, drcrtype char(1), drcrsign int, drqty double, dramount double, crqty double, cramount double,
  itemremarks varchar(255), iscancel int
);
create table if not exists gltran (
  brancode int not null, vochtype varchar(10) not null, vochno varchar(20) not null, iscancel int
);
create table if not exists glaccts (
  brancode int not null, acctcode varchar(15) not null, acctdesc varchar(100), telno varchar(50),
  address varchar(255), townname varchar(100), strno varchar(30), ntnno varchar(30), srbno varchar(30), cnicno varchar(30),
  pcatecode int, issalesper int, iscancel int,
  primary key (brancode, acctcode)
);
create table if not exists icitems (
  itemcode int not null primary key, itemdesc varchar(100), packsize double, pkngunit varchar(20), measunit varchar(20),
  staxpct double, saleprice double, iscancel int, inactive int
);
create table if not exists icitemrate (
  itemcode int not null, pcatecode int not null, effedate date not null, batchrate double
);
create table if not exists glsalesunits (
  sunitcode double not null primary key, sunitdesc varchar(100), sunitprefix varchar(10), sunitbrief varchar(30),
  address varchar(255), city varchar(50), country varchar(50), telno varchar(50), mobileno varchar(50), emailid varchar(100),
  ntnno varchar(30), gstno varchar(30), srbno varchar(30), iscancel int
);
create table if not exists adposting (postdate varchar(8) not null);
create table if not exists icloca (locacode int not null primary key, locadesc varchar(100));
create table if not exists adbranch (brancode int not null primary key, brandesc varchar(100));
create table if not exists adgllink (
  brancode int not null, vochtype varchar(10) not null, vochno varchar(20) not null,
  glvochtype varchar(10), glvochno varchar(20)
);
