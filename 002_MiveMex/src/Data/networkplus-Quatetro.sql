-- Database of the exam program (opened as App_path()\networkplus-Quatetro.mdb), as a SQLite
-- script: schema and seed. Built by stubs/install.sh with the sqlite3 CLI.
-- Tables marked ORDER FIXED are read by column position ("select *"), so keep their column
-- order. Yes/No columns hold 0/1. 'NA' means "none" wherever the code reads a column into a
-- String, so such columns never hold NULL.

-- ---------------------------------------------------------------- configuration
CREATE TABLE AdminConfig ("Index" INTEGER PRIMARY KEY, ExamName TEXT, Etype TEXT,
  NofQues INTEGER, PassPercentage INTEGER, MaxScore INTEGER, MaxTime INTEGER,
  LearnMode BOOLEAN NOT NULL DEFAULT 0, ExamMode BOOLEAN NOT NULL DEFAULT 0,
  SimulatorMode BOOLEAN NOT NULL DEFAULT 0, BeginScore INTEGER, IntScore INTEGER,
  ExpScore INTEGER, Previous BOOLEAN NOT NULL DEFAULT 0, Review BOOLEAN NOT NULL DEFAULT 0,
  Exams INTEGER, ExamNum TEXT, BookmarkDef BOOLEAN NOT NULL DEFAULT 0,
  Pausetimerdef BOOLEAN NOT NULL DEFAULT 0, TrailVersionQuests INTEGER);
CREATE TABLE AdminDef ("Index" INTEGER PRIMARY KEY, ExamNameDef TEXT, EtypeDef TEXT,
  NofQuesDef INTEGER, PassPercentageDef INTEGER, MaxScoreDef INTEGER, MaxTimeDef INTEGER,
  LearnModeDef BOOLEAN NOT NULL DEFAULT 0, ExamModeDef BOOLEAN NOT NULL DEFAULT 0,
  SimulatorModeDef BOOLEAN NOT NULL DEFAULT 0, BeginScoreDef INTEGER, IntScoreDef INTEGER,
  ExpScoreDef INTEGER, PreviousDef BOOLEAN NOT NULL DEFAULT 0,
  ReviewDef BOOLEAN NOT NULL DEFAULT 0, ExamsDef INTEGER, ExamNum TEXT,
  BookmarkDef BOOLEAN NOT NULL DEFAULT 0, Pausetimerdef BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE advanceopt_det (examnum TEXT,                          -- ORDER FIXED
  multiuser BOOLEAN NOT NULL DEFAULT 0, cruserac BOOLEAN NOT NULL DEFAULT 0,
  edituserac BOOLEAN NOT NULL DEFAULT 0, disalmode BOOLEAN NOT NULL DEFAULT 0,
  enafinalexam BOOLEAN NOT NULL DEFAULT 0, disaexamconf BOOLEAN NOT NULL DEFAULT 0,
  disaexamresview BOOLEAN NOT NULL DEFAULT 0, emailrep BOOLEAN NOT NULL DEFAULT 0,
  disaexamreview BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE user_font (fontsize INTEGER);                          -- ORDER FIXED
CREATE TABLE CodeInfo (Product_Name TEXT COLLATE NOCASE, Product_Code TEXT);
CREATE TABLE AdminLogin (passwd TEXT);

-- ---------------------------------------------------------------- question bank
CREATE TABLE Categories ("Index" INTEGER PRIMARY KEY, CatName TEXT COLLATE NOCASE);
CREATE TABLE Questions (QId INTEGER PRIMARY KEY, QName TEXT NOT NULL DEFAULT 'NA',  -- ORDER FIXED (col 0)
  CatInd INTEGER, DiffLevel TEXT, QType TEXT, ExhibitPath TEXT NOT NULL DEFAULT 'NA',
  Expln TEXT NOT NULL DEFAULT 'NA');
CREATE TABLE DemoQuest (QId INTEGER);
CREATE TABLE Answers ("Index" INTEGER, QId INTEGER, Answer TEXT,
  CorrectAns BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE Testlet_Scmqus (Qid INTEGER, ScQname TEXT, NoofQus INTEGER, ImgPath TEXT);  -- ORDER FIXED
CREATE TABLE Testlet_ScSubQus (Qid INTEGER, SubQname TEXT, SQtype TEXT,   -- ORDER FIXED
  SubQid INTEGER, score INTEGER NOT NULL DEFAULT 0);
CREATE TABLE Testlet_ScAns (AnsId INTEGER, Answer TEXT, Qid INTEGER,      -- ORDER FIXED
  SubQid INTEGER, CorrectAns BOOLEAN NOT NULL DEFAULT 0, AnsSel INTEGER NOT NULL DEFAULT 0);
CREATE TABLE Simlet_Mqus (Qid INTEGER, QName TEXT, Exp_Conf TEXT NOT NULL DEFAULT 'NA',
  NoofQus INTEGER);
CREATE TABLE Simlet_SubQus (Qid INTEGER, SubQname TEXT, SQtype TEXT, SubQid INTEGER,
  score INTEGER NOT NULL DEFAULT 0);
CREATE TABLE Simlet_Ans (AnsId INTEGER, Answer TEXT, Qid INTEGER,         -- ORDER FIXED
  SubQid INTEGER, CorrectAns BOOLEAN NOT NULL DEFAULT 0, AnsSel INTEGER NOT NULL DEFAULT 0);
CREATE TABLE Simulator_Confpath (Qid INTEGER, Simuqname TEXT,
  Exp_Conf TEXT NOT NULL DEFAULT 'NA', Simuresfilename TEXT COLLATE NOCASE DEFAULT 'NA');
CREATE TABLE Simulator_commands ("Index" INTEGER, QId INTEGER, Command TEXT COLLATE NOCASE,
  CmdPmt TEXT, DevName TEXT, Response TEXT NOT NULL DEFAULT 'NA', ResPmt TEXT,
  CmdVal1 TEXT NOT NULL DEFAULT 'NA', CmdVal2 TEXT NOT NULL DEFAULT 'NA',
  CmdVal3 TEXT NOT NULL DEFAULT 'NA', CmdVal4 TEXT NOT NULL DEFAULT 'NA',
  CmdTyped BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE simulator1qus (qid INTEGER, instrpath TEXT, expln TEXT, corans TEXT,  -- ORDER FIXED
  userans TEXT COLLATE NOCASE DEFAULT 'NA', confpath TEXT,
  resfilename TEXT COLLATE NOCASE DEFAULT 'NA');
CREATE TABLE waptypeques (qid INTEGER, corans TEXT, userans TEXT DEFAULT 'UA',     -- ORDER FIXED
  mainqtype TEXT, subqtype TEXT);
CREATE TABLE accpoint_wireless (wireless_conf TEXT, wireless_netmode TEXT,          -- ORDER FIXED
  wireless_netname TEXT, wireless_channel TEXT, wireless_broadcast TEXT,
  wireless_secmode TEXT, wireless_macfilter TEXT, hostname TEXT, wireless_secpass TEXT,
  qid INTEGER, userstatus BOOLEAN NOT NULL DEFAULT 0, AnsCor BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE accpoint_macfilter (devname TEXT, clientmacaddr TEXT COLLATE NOCASE,   -- ORDER FIXED
  permit BOOLEAN NOT NULL DEFAULT 0, deny BOOLEAN NOT NULL DEFAULT 0, qid INTEGER,
  userstatus BOOLEAN NOT NULL DEFAULT 0, AnsCor BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE accpoint_setup_autoconfdhcp (qid INTEGER,
  userstatus BOOLEAN NOT NULL DEFAULT 0, AnsCor BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE accpoint_setup_staticip (qid INTEGER,
  userstatus BOOLEAN NOT NULL DEFAULT 0, AnsCor BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE DragNDrop (Qid INTEGER, AnsSrno INTEGER, Question TEXT, Answer TEXT,
  AnsSel INTEGER NOT NULL DEFAULT 0, AnsRand INTEGER NOT NULL DEFAULT 0,
  AnsCor BOOLEAN NOT NULL DEFAULT 0, Quesctlvisible BOOLEAN NOT NULL DEFAULT 0,
  Ansctlvisible BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE DragNDrop1 (Qid INTEGER, Question TEXT COLLATE NOCASE,            -- ORDER FIXED (col 1)
  Answer TEXT COLLATE NOCASE, AnsSel TEXT, AnsInd INTEGER);
CREATE TABLE DragDropType1 (QID INTEGER, AnsSrNo INTEGER, Answer TEXT,
  AnsSel INTEGER NOT NULL DEFAULT 0, AnsRnd INTEGER NOT NULL DEFAULT 0,
  AnsCtlVisible BOOLEAN NOT NULL DEFAULT 0, Dispcoranssrno INTEGER NOT NULL DEFAULT 0);
CREATE TABLE Type1ImagePath (Qid INTEGER, QName TEXT, ImgPathType1 TEXT,
  conf_filepath TEXT NOT NULL DEFAULT 'NA');
CREATE TABLE Coordinates (QID INTEGER, CtlName TEXT, Ctltype TEXT COLLATE NOCASE,
  CtlVisible BOOLEAN NOT NULL DEFAULT 0, CtlTop INTEGER, CtlLeft INTEGER,
  CtlWidth INTEGER, CtlHeight INTEGER);
CREATE TABLE tblhtmlfilepath (ID INTEGER PRIMARY KEY AUTOINCREMENT, Qid INTEGER,   -- ORDER FIXED (col 2)
  expln TEXT COLLATE NOCASE);

-- ---------------------------------------------------------------- per-session tables (start empty)
CREATE TABLE QuestIds ("Index" INTEGER, QId INTEGER,                            -- ORDER FIXED
  Attempted BOOLEAN NOT NULL DEFAULT 0, Incorrect BOOLEAN NOT NULL DEFAULT 0,
  Bookmarked BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE AnsIds ("Index" INTEGER, AnsId INTEGER, Qid INTEGER);
CREATE TABLE AnsSelected (QId INTEGER, Answer INTEGER);
CREATE TABLE BookMarkExam (QId INTEGER);                                        -- ORDER FIXED
CREATE TABLE BookMark (Qid INTEGER);
CREATE TABLE BookMark_lmode (Qid INTEGER);
CREATE TABLE incorrectques (Qid INTEGER);
CREATE TABLE incorrectquesexam (Qid INTEGER);
CREATE TABLE Cust_Ques (Qid INTEGER, catind INTEGER, Slno INTEGER);
CREATE TABLE Cust_examques (Slno INTEGER, Qid INTEGER, CatId INTEGER);
CREATE TABLE User_Notes (notesfor_ques TEXT, Qid INTEGER);

-- ---------------------------------------------------------------- users and results
CREATE TABLE Singuser_login (User_Name TEXT);
CREATE TABLE multiuser_login (candid INTEGER, candname TEXT COLLATE NOCASE, emailid TEXT,
  passwd TEXT, rempasswd BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE ResultsBrief ("Index" INTEGER, CandidateName TEXT COLLATE NOCASE,
  UserName TEXT COLLATE NOCASE, ExamName TEXT, ExDate TEXT, ExTime TEXT, Score INTEGER,
  PassScore INTEGER, MaxScore INTEGER, Percentage INTEGER, Result TEXT,
  FileName TEXT COLLATE NOCASE, ExamNum TEXT);
CREATE TABLE Muser_ResultsBrief ("Index" INTEGER, CandidateName TEXT COLLATE NOCASE,
  UserName TEXT COLLATE NOCASE, ExamName TEXT, ExDate TEXT, ExTime TEXT, Score INTEGER,
  PassScore INTEGER, MaxScore INTEGER, Percentage INTEGER, Result TEXT,
  FileName TEXT COLLATE NOCASE, ExamNum TEXT, Email_id TEXT);

-- ================================================================ seed
INSERT INTO AdminConfig VALUES (1, 'Network+', 'Practice', 10, 70, 900, 90,
  1, 1, 1, 300, 600, 800, 1, 1, 2, 'N10-009', 1, 1, 10);
INSERT INTO AdminDef VALUES (1, 'Network+', 'Practice', 10, 70, 900, 90,
  1, 1, 1, 300, 600, 800, 1, 1, 2, 'N10-009', 1, 1);
-- Single-user mode: every advanced option off.
INSERT INTO advanceopt_det VALUES ('N10-009', 0, 0, 0, 0, 0, 0, 0, 0, 0);
INSERT INTO user_font VALUES (10);
INSERT INTO CodeInfo VALUES ('Network+', 'NP7309');
INSERT INTO AdminLogin VALUES ('admin123');

INSERT INTO Categories VALUES (1, 'Networking Concepts');
INSERT INTO Categories VALUES (2, 'Network Implementation');
INSERT INTO Categories VALUES (3, 'Network Operations and Security');
INSERT INTO Categories VALUES (4, 'Network Troubleshooting');

-- QIds 1-10 hold one question of each type in the order S, M, TL, SIM, SML, DT1, DT2, DT3,
-- SIM1, SIM2; QIds 11-20 repeat the order. With NofQues 10 and Exams 2, Exam1 is 1-10 and
-- Exam2 is 11-20.
INSERT INTO Questions VALUES (1, 'At which layer of the OSI model does a router forward packets?', 1, 'Easy', 'S', 'NA',
  'A router reads the destination IP address of each packet and picks the next hop from its routing table. IP addresses belong to Layer 3, the Network layer.');
INSERT INTO Questions VALUES (2, 'Which TWO protocols work at the Transport layer? (Choose two.)', 1, 'Easy', 'M', 'NA',
  'TCP and UDP carry data between applications using port numbers, which is the job of the Transport layer. IP is a Network layer protocol and ARP maps IP addresses to MAC addresses.');
INSERT INTO Questions VALUES (3, 'Read the scenario and answer the questions about the small office network.', 2, 'Medium', 'TL', 'NA', 'NA');
INSERT INTO Questions VALUES (4, 'On router R1, enter privileged mode, enter global configuration mode and set the host name of the router to Office1.', 2, 'Medium', 'SIM', 'NA', 'NA');
INSERT INTO Questions VALUES (5, 'A user cannot reach any web site. Open the simlet and answer the questions about the PC settings.', 4, 'Medium', 'SML', 'NA',
  'The default gateway 192.168.2.1 is not in the PC''s own subnet 192.168.1.0/24, so the PC cannot send traffic off the LAN; it must be the router, 192.168.1.1. ipconfig shows the settings and ping tests the path to the gateway.');
INSERT INTO Questions VALUES (6, 'Drag each device onto its place in the office diagram.', 2, 'Medium', 'DT1', 'NA', 'NA');
INSERT INTO Questions VALUES (7, 'Match each port number with the protocol that uses it by default.', 1, 'Easy', 'DT2', 'NA',
  'SSH uses TCP port 22, DNS uses port 53 and HTTPS uses TCP port 443.');
INSERT INTO Questions VALUES (8, 'Put the lower three OSI layers in order, starting with layer 1.', 1, 'Easy', 'DT3', 'NA',
  'Layer 1 is Physical, layer 2 is Data Link and layer 3 is Network.');
INSERT INTO Questions VALUES (9, 'Configure the wireless access point so that it broadcasts the network name (SSID) OfficeWLAN.', 3, 'Hard', 'SIM1', 'wapsim.swf', 'NA');
INSERT INTO Questions VALUES (10, 'Use the network simulator to give PC1 the address 192.168.1.10 with the mask 255.255.255.0.', 2, 'Hard', 'SIM2', 'NA', 'NA');
INSERT INTO Questions VALUES (11, 'Which device keeps a table of MAC addresses to decide which port a frame leaves on?', 1, 'Easy', 'S', 'NA',
  'A switch learns the source MAC address of every frame and the port it came in on. It uses this table to send each frame only out of the right port.');
INSERT INTO Questions VALUES (12, 'Which TWO of these are secure protocols for managing a device remotely? (Choose two.)', 3, 'Medium', 'M', 'NA',
  'SSH and HTTPS encrypt the session. Telnet and HTTP send everything, passwords included, as plain text.');
INSERT INTO Questions VALUES (13, 'Read the scenario and answer the questions about the branch office link.', 4, 'Medium', 'TL', 'NA', 'NA');
INSERT INTO Questions VALUES (14, 'On switch SW1, enter privileged mode and show the table of learned MAC addresses.', 4, 'Medium', 'SIM', 'NA', 'NA');
INSERT INTO Questions VALUES (15, 'A new PC cannot join the network. Open the simlet and answer the questions about the cable and the switch port.', 3, 'Medium', 'SML', 'NA',
  'The link light stays off when there is no physical link: a cable tester shows a broken wire in a cable made by hand, and a port that is shut down brings no link up either. DNS works far above the link and does not turn the light off.');
INSERT INTO Questions VALUES (16, 'Drag each address type onto the box that describes it.', 1, 'Medium', 'DT1', 'NA', 'NA');
INSERT INTO Questions VALUES (17, 'Match each wireless standard with its radio band.', 2, 'Medium', 'DT2', 'NA',
  '802.11b and 802.11g use 2.4 GHz, 802.11ac uses 5 GHz.');
INSERT INTO Questions VALUES (18, 'Put the steps of the troubleshooting method in order.', 4, 'Medium', 'DT3', 'NA',
  'First identify the problem, then form a theory of the cause, then test the theory.');
INSERT INTO Questions VALUES (19, 'Configure the wireless access point so that it uses the security mode WPA2-Personal with the passphrase Office2024.', 3, 'Hard', 'SIM1', 'wapsim.swf', 'NA');
INSERT INTO Questions VALUES (20, 'Use the network simulator to make PC2 get its address from the DHCP server.', 3, 'Hard', 'SIM2', 'NA', 'NA');

INSERT INTO DemoQuest VALUES (1),(2),(3),(4),(5),(6),(7),(8),(9),(10);

-- S and M answers: Index unique and consecutive within each question.
INSERT INTO Answers VALUES (1, 1, 'Physical', 0);
INSERT INTO Answers VALUES (2, 1, 'Data Link', 0);
INSERT INTO Answers VALUES (3, 1, 'Network', 1);
INSERT INTO Answers VALUES (4, 1, 'Transport', 0);
INSERT INTO Answers VALUES (5, 2, 'TCP', 1);
INSERT INTO Answers VALUES (6, 2, 'UDP', 1);
INSERT INTO Answers VALUES (7, 2, 'IP', 0);
INSERT INTO Answers VALUES (8, 2, 'ARP', 0);
INSERT INTO Answers VALUES (9, 11, 'Hub', 0);
INSERT INTO Answers VALUES (10, 11, 'Switch', 1);
INSERT INTO Answers VALUES (11, 11, 'Repeater', 0);
INSERT INTO Answers VALUES (12, 11, 'Modem', 0);
INSERT INTO Answers VALUES (13, 12, 'Telnet', 0);
INSERT INTO Answers VALUES (14, 12, 'SSH', 1);
INSERT INTO Answers VALUES (15, 12, 'HTTP', 0);
INSERT INTO Answers VALUES (16, 12, 'HTTPS', 1);

-- TL: header, sub-questions (1 'S', 2 'M'), options in AnsId order.
INSERT INTO Testlet_Scmqus VALUES (3, 'A small office has one router, one switch and twelve PCs. The PCs get their addresses automatically from the router, which hands out addresses from the network 192.168.10.0/24.', 2, 'tl_office.jpg');
INSERT INTO Testlet_ScSubQus VALUES (3, 'Which service gives the PCs their IP addresses?', 'S', 1, 0);
INSERT INTO Testlet_ScSubQus VALUES (3, 'Which TWO addresses can a PC in this office receive? (Choose two.)', 'M', 2, 0);
INSERT INTO Testlet_ScAns VALUES (1, 'DHCP', 3, 1, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, 'DNS', 3, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, 'NTP', 3, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (1, '192.168.10.25', 3, 2, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, '192.168.11.5', 3, 2, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, '192.168.10.200', 3, 2, 1, 0);
INSERT INTO Testlet_Scmqus VALUES (13, 'A branch office connects to the head office over one leased line. Users at the branch say that file copies to the head office are slow during the day but fast at night.', 2, 'tl_branch.jpg');
INSERT INTO Testlet_ScSubQus VALUES (13, 'What is the most likely cause of the slow copies?', 'S', 1, 0);
INSERT INTO Testlet_ScSubQus VALUES (13, 'Which TWO steps would help? (Choose two.)', 'M', 2, 0);
INSERT INTO Testlet_ScAns VALUES (1, 'The link is congested during working hours', 13, 1, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, 'A faulty network cable at the branch', 13, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, 'A wrong DNS server on the PCs', 13, 1, 0, 0);
INSERT INTO Testlet_ScAns VALUES (1, 'Add bandwidth to the link', 13, 2, 1, 0);
INSERT INTO Testlet_ScAns VALUES (2, 'Change the IP addresses of the PCs', 13, 2, 0, 0);
INSERT INTO Testlet_ScAns VALUES (3, 'Apply QoS to give business traffic priority', 13, 2, 1, 0);

-- SIM: question text and the expected commands ('<' marks a value taken from CmdVal1-4).
INSERT INTO Simulator_Confpath VALUES (4, 'Router R1 has no configuration. Enter privileged mode, enter global configuration mode and set the host name to Office1.', 'NA', 'NA');
INSERT INTO Simulator_commands VALUES (1, 4, 'enable', '>', 'R1', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (2, 4, 'configure terminal', '#', 'R1', 'Enter configuration commands, one per line.', '(config)#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (3, 4, 'hostname <name', '(config)#', 'R1', 'NA', '(config)#', 'Office1', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_Confpath VALUES (14, 'Switch SW1 has been running for a day. Enter privileged mode and show the MAC address table.', 'NA', 'NA');
INSERT INTO Simulator_commands VALUES (1, 14, 'enable', '>', 'SW1', 'NA', '#', 'NA', 'NA', 'NA', 'NA', 0);
INSERT INTO Simulator_commands VALUES (2, 14, 'show mac address-table', '#', 'SW1', 'Vlan  Mac Address     Type     Ports', '#', 'NA', 'NA', 'NA', 'NA', 0);

-- SML: header, sub-questions (1 'S', 2 'M'), options in AnsId order.
INSERT INTO Simlet_Mqus VALUES (5, 'The PC has these settings: IP address 192.168.1.50, subnet mask 255.255.255.0, default gateway 192.168.2.1, DNS server 192.168.1.1. The router of the LAN is 192.168.1.1.', 'NA', 2);
INSERT INTO Simlet_SubQus VALUES (5, 'Which setting is wrong?', 'S', 1, 0);
INSERT INTO Simlet_SubQus VALUES (5, 'Which TWO commands on the PC help to find the fault? (Choose two.)', 'M', 2, 0);
INSERT INTO Simlet_Ans VALUES (1, 'Default gateway', 5, 1, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, 'Subnet mask', 5, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (3, 'DNS server', 5, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (1, 'ipconfig', 5, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, 'ping', 5, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (3, 'format', 5, 2, 0, 0);
INSERT INTO Simlet_Mqus VALUES (15, 'The new PC is plugged into port 7 of the switch. The link light on the port is off. The cable was made in the office.', 'NA', 2);
INSERT INTO Simlet_SubQus VALUES (15, 'Which tool checks the cable first?', 'S', 1, 0);
INSERT INTO Simlet_SubQus VALUES (15, 'Which TWO faults could leave the link light off? (Choose two.)', 'M', 2, 0);
INSERT INTO Simlet_Ans VALUES (1, 'Cable tester', 15, 1, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, 'Protocol analyzer', 15, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (3, 'Spectrum analyzer', 15, 1, 0, 0);
INSERT INTO Simlet_Ans VALUES (1, 'The switch port is shut down', 15, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (2, 'A wire in the cable is broken', 15, 2, 1, 0);
INSERT INTO Simlet_Ans VALUES (3, 'The DNS server is down', 15, 2, 0, 0);

-- DT1: image (400x250), the picture box and the placeholders (in placeholder order), the
-- answers in AnsSrNo order; placeholder i takes the answer with AnsSrNo i+1.
INSERT INTO Type1ImagePath VALUES (6, 'The diagram shows three boxes from left to right: the device that joins the office to the internet, the device that blocks unwanted traffic, and the device that connects the PCs. Drag each device onto its box.', 'dt1_office.jpg', 'NA');
INSERT INTO Coordinates VALUES (6, 'PicboxQuestion', 'PictureBox', 1, 0, 0, 400, 250);
INSERT INTO Coordinates VALUES (6, 'lbldrag1', 'Label', 1, 110, 20, 100, 24);
INSERT INTO Coordinates VALUES (6, 'lbldrag2', 'Label', 1, 110, 150, 100, 24);
INSERT INTO Coordinates VALUES (6, 'lbldrag3', 'Label', 1, 110, 280, 100, 24);
INSERT INTO DragDropType1 VALUES (6, 1, 'Router', 0, 0, 1, 1);
INSERT INTO DragDropType1 VALUES (6, 2, 'Firewall', 0, 0, 1, 2);
INSERT INTO DragDropType1 VALUES (6, 3, 'Switch', 0, 0, 1, 3);
INSERT INTO Type1ImagePath VALUES (16, 'The diagram shows three boxes: an address sent to one host, an address sent to every host on the subnet, and an address sent to a group of hosts that joined it. Drag each address type onto its box.', 'dt1_address.jpg', 'NA');
INSERT INTO Coordinates VALUES (16, 'PicboxQuestion', 'PictureBox', 1, 0, 0, 400, 250);
INSERT INTO Coordinates VALUES (16, 'lbldrag1', 'Label', 1, 40, 30, 100, 24);
INSERT INTO Coordinates VALUES (16, 'lbldrag2', 'Label', 1, 110, 30, 100, 24);
INSERT INTO Coordinates VALUES (16, 'lbldrag3', 'Label', 1, 180, 30, 100, 24);
INSERT INTO DragDropType1 VALUES (16, 1, 'Unicast', 0, 0, 1, 1);
INSERT INTO DragDropType1 VALUES (16, 2, 'Broadcast', 0, 0, 1, 2);
INSERT INTO DragDropType1 VALUES (16, 3, 'Multicast', 0, 0, 1, 3);

-- DT2: captions (Question) dropped onto boxes (Answer), in AnsSrno order.
INSERT INTO DragNDrop VALUES (7, 1, '22', 'SSH', 0, 0, 1, 1, 1);
INSERT INTO DragNDrop VALUES (7, 2, '53', 'DNS', 0, 0, 1, 1, 1);
INSERT INTO DragNDrop VALUES (7, 3, '443', 'HTTPS', 0, 0, 1, 1, 1);
INSERT INTO DragNDrop VALUES (17, 1, '802.11b', '2.4 GHz, up to 11 Mbps', 0, 0, 1, 1, 1);
INSERT INTO DragNDrop VALUES (17, 2, '802.11g', '2.4 GHz, up to 54 Mbps', 0, 0, 1, 1, 1);
INSERT INTO DragNDrop VALUES (17, 3, '802.11ac', '5 GHz only', 0, 0, 1, 1, 1);

-- DT3: draggable items (Question) and the expected item for each slot (Answer), in AnsInd order.
INSERT INTO DragNDrop1 VALUES (8, 'Network', 'Physical', NULL, 1);
INSERT INTO DragNDrop1 VALUES (8, 'Physical', 'Data Link', NULL, 2);
INSERT INTO DragNDrop1 VALUES (8, 'Data Link', 'Network', NULL, 3);
INSERT INTO DragNDrop1 VALUES (18, 'Test the theory', 'Identify the problem', NULL, 1);
INSERT INTO DragNDrop1 VALUES (18, 'Identify the problem', 'Establish a theory of the cause', NULL, 2);
INSERT INTO DragNDrop1 VALUES (18, 'Establish a theory of the cause', 'Test the theory', NULL, 3);

-- SIM1: expected answer string, unanswered ('UA'), and the expected access point settings
-- (userstatus 0) that review compares with the candidate's row.
INSERT INTO waptypeques VALUES (9, 'OfficeWLAN', 'UA', 'accwireless', 'ssidname');
INSERT INTO accpoint_wireless VALUES ('Manual', 'Mixed', 'OfficeWLAN', '6', 'Enable', 'None', 'Disable', 'AP1', 'NA', 9, 0, 0);
INSERT INTO waptypeques VALUES (19, 'WPA2-Personal#Office2024', 'UA', 'accwireless', 'secmode');
INSERT INTO accpoint_wireless VALUES ('Manual', 'Mixed', 'OfficeWLAN', '6', 'Enable', 'WPA2-Personal', 'Disable', 'AP1', 'Office2024', 19, 0, 0);

-- SIM2: instructions, explanation, expected answer, user answer, configuration, result file.
INSERT INTO simulator1qus VALUES (10, 'Open the IPv4 settings of PC1 and enter the address 192.168.1.10 with the mask 255.255.255.0.',
  'A static address needs both the address and the subnet mask. With the mask 255.255.255.0 the PC is on the network 192.168.1.0/24.',
  'PC1#192.168.1.10#255.255.255.0', 'NA', 'NA', 'NA');
INSERT INTO simulator1qus VALUES (20, 'Open the IPv4 settings of PC2 and select the option to obtain an address automatically.',
  'With the automatic option the PC asks the DHCP server for its address, mask, gateway and DNS server.',
  'PC2#DHCP', 'NA', 'NA', 'NA');
