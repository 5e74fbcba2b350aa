-- Logo Upload: a company's logo (@image_data) by its code (@enrollmentno: the file's name).
INSERT INTO companies (companycode, logo) VALUES (@enrollmentno, @image_data)
  ON CONFLICT(companycode) DO UPDATE SET logo = excluded.logo;
