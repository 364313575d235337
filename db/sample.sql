-- A small company to try the forms on: setup.sh loads it into a database it has just created.
insert into adbranch values (1,'Head Office'),(2,'North Branch');
insert into glsalesunits (sunitcode,sunitdesc,sunitprefix,sunitbrief,city,country,iscancel) values
  (1,'Karachi Sales','KH','KHI','Karachi','Pakistan',0),(2,'Lahore Sales','LH','LHR','Lahore','Pakistan',0);
insert into glaccts (brancode,acctcode,acctdesc,telno,address,pcatecode,issalesper,iscancel) values
  (1,'C0001','Al-Noor Traders','021-1234567','Saddar, Karachi',1,0,0),
  (1,'C0002','Crescent Stores','021-7654321','Clifton, Karachi',0,0,0),
  (1,'S0001','Imran Sheikh','0300-1111111','',0,1,0),
  (2,'C0001','Al-Noor Traders','042-1234567','Gulberg, Lahore',1,0,0),
  (2,'S0002','Bilal Ahmed','0300-2222222','',0,1,0);
insert into icitems values
  (101,'Tea 450g',12,'CTN','PCS',17,12.5,0,0),
  (102,'Sugar 1kg',10,'BAG','KG',0,2.75,0,0);
insert into icitemrate values (101,1,'2026-01-01',12.25);
insert into icloca values (1,'Main Store');
insert into ictran (brancode,vochtype,vochno,tranno,vochdate,locacode,itemcode,itemdesc,qty,drcrsign,stcktran,drqty,dramount,iscancel)
  values (1,'GRN','26GR00001',1,'2026-01-02',1,101,'Tea 450g',240,1,1,240,2160,0),
         (1,'GRN','26GR00001',2,'2026-01-02',1,102,'Sugar 1kg',500,1,1,500,1000,0);
