-- Schema of the survey database (TvetAnnualPRIRIFEN.mdb, a SQLite file under the Jet stand-in).
-- The build makes the template from this file; frmDataBase copies the template for a new database.
-- Columns and types follow the program's SQL; numbers are INTEGER or REAL so that
-- surveyyear = '2015' compares as it did under Jet.

CREATE TABLE lst_Province (ProvinceCD INTEGER PRIMARY KEY, Province TEXT);
CREATE TABLE lst_College (CollegeEmisNumber INTEGER, CollegeName TEXT, CampusEmisNumber INTEGER PRIMARY KEY, CampusName TEXT, SiteType INTEGER, ProvinceCD INTEGER);
CREATE TABLE lst_Nationality (ID INTEGER PRIMARY KEY, Country TEXT);
CREATE TABLE lst_OccupationalQualification (NQFID INTEGER PRIMARY KEY, NQFField INTEGER, QualificationTitle TEXT, NQFLevel TEXT);
CREATE TABLE lst_Subject (SubjectID INTEGER PRIMARY KEY AUTOINCREMENT, SubjectCode TEXT, Description TEXT, Programme TEXT);

CREATE TABLE tbl_GeneralInformation (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, CollegeName TEXT, CampusName TEXT, SiteType INTEGER, ProvinceCD INTEGER, SurveyYear INTEGER,
  Postal_box TEXT, Postal_bag TEXT, Postal_office TEXT, Postal_city TEXT, Postal_Code TEXT, Physical_Building TEXT, Physical_Street TEXT, Physical_City TEXT, Physical_Code TEXT,
  Municipalarea TEXT, Telephone TEXT, Facsimile TEXT, Cellphone TEXT, Email TEXT, Website TEXT, Manager TEXT, MISManager TEXT, MISManagerName TEXT, MISSystem INTEGER, MISProgramme INTEGER,
  MISProgrammeOther TEXT, MISYear TEXT, MISTelephone TEXT, MISFacsimile TEXT, MISEmail TEXT, GISLongitude TEXT, GISLatitude TEXT);
CREATE TABLE tbl_SETAAccreditation (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, SETAID INTEGER);
CREATE TABLE tbl_Hostels (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, Num_Of_Hostels INTEGER, Physical_Building TEXT, Physical_Street TEXT, Physical_City TEXT,
  Physical_Code TEXT, Telephone TEXT, Facsimile TEXT, GISLat TEXT, GISLong TEXT);
CREATE TABLE tbl_StaffCount (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, StaffCategoryCD INTEGER, GenderCD INTEGER, RemunerationCD INTEGER, DurationCD INTEGER, AppointmentNatureCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_LectureStaff (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, RemunerationCD INTEGER, GenderCD INTEGER, DegreeTypeCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StaffDetail (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SiteType INTEGER, StaffCategoryCD INTEGER, Title TEXT, Initials TEXT, Surname TEXT, IDNumber TEXT,
  CitizenStatusCD INTEGER, PersalNo TEXT, SACENumber TEXT, GenderCD INTEGER, DateOfBirth TEXT, PopulationGroupCD INTEGER, Cellphone TEXT, HomeTelephone TEXT, HomeLanguageCD INTEGER,
  DisabilityCD INTEGER, DisabilityOther TEXT, PersonnelCategoryCD INTEGER, AppointmentNatureCD INTEGER, RemunerationCD INTEGER, DurationCD INTEGER, EmployeeNumber TEXT, Nationality TEXT, SurveyYear INTEGER);
CREATE TABLE tbl_StaffTraining (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, CourseName TEXT, CourseHours REAL, ServiceProvider TEXT);
CREATE TABLE tbl_StaffQualificationType (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, QualificationTypeCD INTEGER, TradeDescription TEXT, QualificationOther TEXT, WorkplaceExperience REAL);
CREATE TABLE tbl_LecturerQualificationSubject (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, SubjectCode TEXT, TeachingExperience REAL, TrainingYears REAL);
CREATE TABLE tbl_LecturerTeachingSubject (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, SubjectCode TEXT, TeachingLevel INTEGER, TeachingHours REAL, TeachingExperience REAL, TrainingYears REAL);
CREATE TABLE tbl_LecturerContactMonth (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, MonthCD INTEGER);
CREATE TABLE tbl_LecturerTeachingFields (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, IDNumber TEXT, OrganisingFieldCD INTEGER, TeachingHours REAL, TeachingExperience REAL, TrainingYears REAL);
CREATE TABLE tbl_SubjectLoad (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, SurveyYear INTEGER, SubjectCode TEXT);

CREATE TABLE tbl_StudentRegistration (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeRegistrationTypeCD INTEGER, ProgrammeDurationTypeCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentEnrolment (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeTypeCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, SACitizenOrForeignNational INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentAgreements (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeTypeCD INTEGER, AgreementTypeCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentFTE (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeRegistrationTypeCD INTEGER, VocationalFieldFTECD INTEGER, SurveyYear INTEGER, Quantity REAL);
CREATE TABLE tbl_StudentPopulationGroup191 (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeRegistrationTypeCD INTEGER, VocationalField191CD INTEGER, PopulationGroupCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentPopulationGroupNCV (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeRegistrationTypeCD INTEGER, ProgrammeNCVCD INTEGER, PopulationGroupCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentPopulationGroupNSC (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, Grade INTEGER, PopulationGroupCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentPopulationGroupAET (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, AETLevel INTEGER, PopulationGroupCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentPopulationGroupOcc (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, OrganisingFieldCD INTEGER, PopulationGroupCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_Level5Programmes (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeName TEXT, InstitutionHE TEXT, ProgrammeLevel INTEGER, MaleEnrolment INTEGER, FemaleEnrolment INTEGER, SurveyYear INTEGER);
CREATE TABLE tbl_StudentAgeEnrolment (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeTypeCD INTEGER, Age INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentAgeLevel2 (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeNCVCD INTEGER, Age INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentRegistrationOccupational (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, NQFID INTEGER, Quantity INTEGER, SurveyYear INTEGER);
CREATE TABLE tbl_SNEStudentEnrolment (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProgrammeTypeCD INTEGER, DisabilityCD INTEGER, GenderCD INTEGER, SurveyYear INTEGER, Quantity INTEGER);
CREATE TABLE tbl_StudentBoarders (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, ProvinceCD INTEGER, Country TEXT, MaleEnrolment INTEGER, FemaleEnrolment INTEGER, SurveyYear INTEGER);
CREATE TABLE tbl_AnnexureA (CollegeEmisNumber INTEGER, CampusEmisNumber INTEGER, Nationality INTEGER, gYear INTEGER, NumberOfStudents INTEGER);

-- Lookup rows the screens fill their lists from.
INSERT INTO lst_Province VALUES (1, 'Western Cape'), (2, 'Eastern Cape'), (3, 'Northern Cape'), (4, 'Free State'), (5, 'KwaZulu-Natal'),
  (6, 'North West'), (7, 'Gauteng'), (8, 'Mpumalanga'), (9, 'Limpopo');
-- Sample data: one college with its central office (site type 1) and one campus (site type 2).
INSERT INTO lst_College VALUES (700000001, 'Sample TVET College', 700000002, 'Sample TVET College Central Office', 1, 7),
  (700000001, 'Sample TVET College', 700000003, 'Sample Campus', 2, 7);
-- Every listed site has its general information row; Continue in the main menu stamps it with the year.
INSERT INTO tbl_GeneralInformation (CollegeEmisNumber, CampusEmisNumber, CollegeName, CampusName, SiteType, ProvinceCD)
  SELECT CollegeEmisNumber, CampusEmisNumber, CollegeName, CampusName, SiteType, ProvinceCD FROM lst_College;
-- Sample data: countries in each of the three annexure ranges (1-60, 61-120, 121-184), and South
-- Africa, whose count the last annexure page reads from its cell (5,32).
INSERT INTO lst_Nationality VALUES (1, 'Angola'), (2, 'Botswana'), (61, 'Lesotho'), (62, 'Malawi'), (121, 'Swaziland'), (122, 'Zimbabwe'), (179, 'South Africa');
-- Sample data: occupational qualifications and subjects of each programme.
INSERT INTO lst_OccupationalQualification VALUES (1201, 6, 'Sample Occupational Qualification A', 'Level 2'), (1234, 6, 'Sample Occupational Qualification B', 'Level 4'), (4567, 2, 'Sample Occupational Qualification C', 'Level 3');
INSERT INTO lst_Subject (SubjectCode, Description, Programme) VALUES ('1001', 'Sample Report 191 Subject', 'Report 191'), ('2001', 'Sample Report 550 Subject', 'Report 550'),
  ('3001', 'Sample NC(V) Subject', 'NC(V)'), ('4001', 'Sample NSC Subject', 'NSC');
