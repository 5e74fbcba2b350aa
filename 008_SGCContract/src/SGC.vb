Imports System.Data.SqlClient
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Reflection


''' <summary>
''' Builds the contract PDF for one registration number and opens it. The annexure grid is kept
''' in a field.
''' </summary>
Public Class SGC
    ''' <summary>
    ''' Connection string read by the con object and by both SqlDataAdapter instances below, so
    ''' changing the server or database here changes every query the method runs.
    ''' </summary>
    Dim CN As String = "Server=dbserver.example;Database=contractdb;User ID=<user>;Password=<password>;Trusted_connection=false;"
    Dim cmd As New SqlCommand
    Dim da As New SqlDataAdapter
    Dim dt As New DataTable
    Dim ds As New DataSet
    ''' <summary>
    ''' Reassigned to a new four-column table in each PrintSGCContract call before any cell is
    ''' added to it.
    ''' </summary>
    Dim supertable As PdfPTable = New PdfPTable(1)

    ''' <summary>
    ''' Writes regno's contract to the temp folder and opens it. The run stops at Enders if the
    ''' file cannot be opened for writing or either query returns no rows. Returns strMsg: the
    ''' reason of such a stop, or "" once the contract is opened.
    ''' </summary>
    Function PrintSGCContract(ByVal regno As String) As String
        ' Filled from the Cat column of the 'Check' row. It is read only after that assignment, so
        ' the empty start value never reaches the CAT13 test.
        Dim category As String = ""
        ' Stays "" on the success path. The caller can treat an empty return as success and any
        ' other text as the reason the run stopped.
        Dim strMsg As String = ""

        ' GetTempPath ends with a separator, so the file name can be appended directly. For
        ' example, C:\Temp\ and regno R123 give C:\Temp\R123_SGCContractX.pdf.
        Dim innerFilepath As String = System.IO.Path.GetTempPath()
        ' Removes a "file:\" prefix if the path has one. A normal temp path such as C:\Temp\
        ' contains no such text and passes through unchanged.
        innerFilepath = Replace(innerFilepath, "file:\", "")
        ' regno goes into the name as given. VB string concatenation treats a Nothing regno as an
        ' empty string, which gives the name _SGCContractX.pdf in the temp folder.
        Dim outputFilePath As String = innerFilepath + regno + "_SGCContractX.pdf"

        ' A failed delete is ignored because the FileStream below opens with FileMode.Create.
        ' That call overwrites the file, or throws if another program holds it, and the throw
        ' is what reports the problem.
        If My.Computer.FileSystem.FileExists(outputFilePath) = True Then
            ' Removes a copy left from an earlier run for the same regno before the new file is
            ' written.
            Try
                My.Computer.FileSystem.DeleteFile(outputFilePath)
            Catch

            End Try
        End If

        ' A4 with 20-point left and right margins and 30-point top and bottom margins.
        Dim doc As Document = New Document(PageSize.A4, 20, 20, 30, 30)
        Dim writer As Object
        ' Declared outside the Try so the stream is still in scope near the end of the method,
        ' where it is closed after the document is finished.
        Dim objFilestream As FileStream
        ' The stream and the writer binding share one Try, so a failure in either one gives the
        ' same message to the caller.
        Try
            ' FileMode.Create truncates an existing file. If the file is locked, this throws
            ' and the catch below ends the run.
            objFilestream = New FileStream(outputFilePath, FileMode.Create, FileAccess.Write)
            ' Binds the writer to doc, so content added after doc is opened goes into
            ' objFilestream.
            writer = PdfWriter.GetInstance(doc, objFilestream)
        Catch ex As Exception
            ' No PDF content exists yet at this point, because doc has not been opened.
            strMsg = "Error in opening file for writing. Please close pdf file if it is already open."
            ' The jump skips both queries and the viewer start, so a locked output file ends the
            ' run before the database is contacted.
            GoTo Enders
        End Try

        Dim con As New SqlConnection(CN)
        con.Open()
        Dim dtpdf As New DataTable
        Dim dspdf As New DataSet

        ' The 'Check' mode supplies the student's details and the rank figures. regno is
        ' passed as a parameter, and Nothing becomes an empty string. Fill opens and closes
        ' its own connection from CN. CommandTimeout is in seconds, so 500 means 8 minutes 20
        ' seconds.
        Dim dapdf As New SqlDataAdapter("EXEC sp_SGCContract @RegNo, 'Check'", CN)
        dapdf.SelectCommand.Parameters.AddWithValue("@RegNo", If(regno, ""))
        ' Text is the right command type because the command is an EXEC statement rather than a
        ' bare procedure name. @RegNo is bound as a parameter, while the mode 'Check' is a literal
        ' inside the text.
        dapdf.SelectCommand.CommandType = CommandType.Text
        dapdf.SelectCommand.CommandTimeout = 500
        ' Fill loads the first result set returned by the statement into dtpdf. Later code reads
        ' some of its columns by name and others by position.
        dapdf.Fill(dtpdf)
        con.Close()

        ' An unknown regno stops here with strMsg set. The 'View' query below has the same
        ' guard.
        If dtpdf.Rows.Count = 0 Then
            strMsg = "Details not available."
            GoTo Enders
        End If

        ' A single newline phrase, reused wherever a line break is needed in the body text.
        Dim phraseset As New Phrase(Environment.NewLine)
        ' Single-column table holding the logo, the titles and the body cells, one per row.
        ' The logo row comes first because Addimagefl runs before any other AddCell.
        Dim supertable1 As PdfPTable = New PdfPTable(1)
        supertable1.DefaultCell.PaddingBottom = 10.0F
        ' 100 percent of the space between the margins. A4 is 595 points wide, so the table is 595
        ' − 20 − 20 = 555 points wide.
        supertable1.WidthPercentage = 100
        ' The logo cell and an empty cell become the table's first two rows, so the title, the
        ' note and the body cells added below start at row three.
        Addimagefl(supertable1)

        Dim supertable21 As PdfPTable = New PdfPTable(1)
        ' Centred 14-point bold title. BorderWidth 0 removes the cell frame, so the title reads as
        ' plain text.
        Dim title3 As New Phrase("SUCCESS GUARANTEE CHALLENGE CONTRACT", FontFactory.GetFont("calibri", 14, Font.BOLD, Color.BLACK))
        Dim cell8 As New PdfPCell(title3) With {
          .HorizontalAlignment = Element.ALIGN_CENTER,
          .BorderWidth = 0
        }
        supertable1.AddCell(cell8)
        ' An 8-point note in dark red, given as RGB 196, 23, 27. It becomes the row directly under
        ' the title.
        Dim title4 As New Phrase("(The same is to be executed on 100 rupees Stamp Paper)", FontFactory.GetFont("calibri", 8, Font.NORMAL, New Color(196, 23, 27)))
        Dim cell9 As New PdfPCell(title4) With {
          .HorizontalAlignment = Element.ALIGN_CENTER,
          .BorderWidth = 0
        }
        ' Two newlines end the note so that a blank gap follows it before the body text.
        title4.Add(phraseset)
        title4.Add(phraseset)
        supertable1.AddCell(cell9)

        ' p1 starts empty and collects the parties and the recitals. Each piece is appended in the
        ' order it must print.
        Dim p1 = New Phrase("", FontFactory.GetFont("calibri", 10, Font.NORMAL))
        Dim p1cell = New PdfPCell(p1)
        ' Leading is 0 fixed plus 2 times the font size, which gives double spacing: 20 points
        ' for the 10-point text. The other body cells use the same setting.
        p1cell.SetLeading(0, 2)

        Dim p2 = New Paragraph
        ' Fixed first-party text. No database value is inserted into it.
        p2.Add("This Contract is executed between SOLRENOR Limited (""SOLRENOR"") through its authorised representative Mr. Rahul Mehta S/O Shri Vijay Mehta having its registered office at 12, Example Street, Sector 5, New Delhi 110001, herein after referred as First Party.")

        Dim p3 = New Paragraph
        ' The spaces around "And" are part of the text. With centred alignment they shift where
        ' the word sits on its line.
        p3.Add("                                                                                        And               ")
        p3.SetAlignment(Element.ALIGN_CENTER)

        ' This order gives the first party, a line break, then the centred "And", ahead of the
        ' second party that is built from the database.
        p1.Add(p2)
        p1.Add(phraseset)
        p1.Add(p3)

        ' regno is replaced by the value stored in the database. The party text and the 'View'
        ' query below use that value, while the output file name built above keeps the
        ' caller's value.
        regno = dtpdf.Rows(0)("RegNo").ToString()
        ' Columns are read by name. A result without one of these names makes the DataRow indexer
        ' throw ArgumentException, and a NULL value becomes "" through DBNull.ToString.
        Dim FName As String = dtpdf.Rows(0)("FatherName").ToString()
        Dim SName As String = dtpdf.Rows(0)("SName").ToString()
        Dim MailingAddress As String = dtpdf.Rows(0)("MailingAddress").ToString()
        ' This value is compared with "CAT13" before the annexure footnote is added.
        category = dtpdf.Rows(0)("Cat").ToString()

        Dim p4 = New Paragraph
        ' Builds the second-party sentence from the 'Check' row. For example, FName "A", address
        ' "B", SName "C" and regno "R1" give: A (herein after referred as "Parents") Resident of
        ' B Father / Mother / Legal Guardian of (C)  (R1) herein after referred as Second Party.
        p4.Add(FName + " (herein after referred as ""Parents"") Resident of  " + MailingAddress + " Father / Mother / Legal Guardian of (" + SName + ")  (" + regno + ") herein after referred as Second Party.")

        ' Line breaks on both sides set the second party apart as its own block, between the "And"
        ' and the recitals.
        p1.Add(phraseset)
        p1.Add(p4)
        p1.Add(phraseset)

        Dim p5 = New Paragraph
        ' Fixed recital text. Like the other paragraphs of this cell, it is framed by a line break
        ' on each side.
        p5.Add("Whereas SOLRENOR is an institute providing training to students for IIT-JEE and other competitive exams since 1992 and has vast experience in the field of Coaching for IIT-JEE now known as JEE Main & JEE Advanced. It is the result of its innovative methods, coupled with hard labour, systematic & disciplined education, continuous research and trained & highly efficient faculty strength provided by SOLRENOR to its students, that various students getting admission in various IITs and other renowned institutes of the Country is growing every year.")
        p1.Add(phraseset)
        p1.Add(p5)
        p1.Add(phraseset)
        ' The bold "Annexure A" chunk is added between p6 and p7 so the sentence reads on
        ' without a break. Moving either Add would split it.
        Dim chunk1 As New Chunk()
        ' The empty Chunk created on the line above is replaced here. Only this bold version is
        ' added to p1.
        chunk1 = New Chunk(" Annexure A, ", FontFactory.GetFont("calibri", 10, Font.BOLD, Color.BLACK))
        Dim p6 = New Paragraph
        p6.Add("Whereas SOLRENOR conducts several aptitude tests and the student has appeared in one such test called SOLRENOR Talent Reward Exam on 23rd December 2018. On the basis of this test, SOLRENOR has predicted student’s Success & Rank in the JEE Main & Advanced exam as per ")
        p1.Add(phraseset)
        p1.Add(p6)
        p1.Add(chunk1)

        Dim p7 = New Paragraph
        ' The rest of the sentence that p6 begins. Its leading space separates it from the comma
        ' that ends chunk1.
        p7.Add(" depending upon various scenarios of efforts put in by the student. This is subject to student going through proper SOLRENOR training which involves regularly attending classes, solving assignments at home, attempting tests and attending Test Analysis Sessions.")
        p1.Add(p7)
        p1.Add(phraseset)

        Dim p8 = New Paragraph
        ' The figures and the 2.82% are literal text. Nothing in this method computes or checks
        ' them.
        p8.Add("That JEE Main & Advanced is a competitive exam conducted across India and some countries abroad. That during the year 2018, as per CBSE's official data, 11,35,084 candidates registered for JEE Main 2018, out of which as many as 2,31,024 candidates qualified JEE Main 2018 to take the JEE Advanced 2018.  Further, as per the result data of JEE Advanced 2018, out of the total 1,65,656 candidates who had taken JEE Advanced 2018, a total of 31,980 qualified for IIT admission making it to the rank list. This data indicates that the success ratio in JEE Advanced is 2.82% only.")
        p1.Add(phraseset)
        p1.Add(p8)
        p1.Add(phraseset)


        Dim p9 = New Paragraph
        p9.Add("Although success in JEE Main & Advanced cannot be guaranteed, teachers at SOLRENOR are confident that if any student follows SOLRENOR’s training methodology, attends all classes, completes homework sincerely on time, attempts tests regularly and attends all Test Analysis Sessions then he / she will qualify in JEE Main & Advanced with the best predicted rank for sure.")
        p1.Add(phraseset)
        p1.Add(p9)
        p1.Add(phraseset)


        ' Justified alignment and no border are set just before the cell joins supertable1. It
        ' becomes the fifth row, after the two Addimagefl rows, the title and the note.
        p1cell.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        p1cell.BorderWidth = 0
        supertable1.AddCell(p1cell)
        doc.NewPage()

        '-------------------------------------------------------------
        Dim p1b = New Phrase("", FontFactory.GetFont("calibri", 10, Font.NORMAL))
        ' Second body cell, using the same 10-point font and double leading as p1cell. It holds
        ' the challenge description and clauses 1 and 2.
        Dim p2bcell = New PdfPCell(p1b)
        p2bcell.SetLeading(0, 2)

        Dim p10 = New Paragraph
        p10.Add("The Success Guarantee Challenge (""SGC"") is an open challenge available to all students presently in Class VIII, IX & X qualifying to take admission in SOLRENOR Classroom/School Integrated Programme through SOLRENOR Talent Reward Exam, 2018 on payment of Success Guarantee Challenge Fee which is about 1.5% of Gross Fee plus taxes as applicable in addition to the Programme Fees they are enrolling for. To register for the challenge, Student & Parent/Legal Guardian have to read and accept all terms and conditions very carefully and have to strictly adhere to the same.")
        p1b.Add(phraseset)
        p1b.Add(p10)
        p1b.Add(phraseset)
        ' Helvetica is one of the standard PDF fonts, so these three fonts need no registration
        ' with FontFactory. subheading1 is the regular body font, bold is for numbered headings
        ' and key words, and bold1 is a smaller 9-point bold.
        Dim subheading1 As iTextSharp.text.Font = FontFactory.GetFont("HELVETICA", 10, iTextSharp.text.Font.NORMAL, Color.BLACK)
        Dim bold As iTextSharp.text.Font = FontFactory.GetFont("HELVETICA", 10, iTextSharp.text.Font.BOLD, Color.BLACK)
        Dim bold1 As iTextSharp.text.Font = FontFactory.GetFont("HELVETICA", 9, iTextSharp.text.Font.BOLD, Color.BLACK)

        p1b.Add(phraseset)
        ' Regular and bold chunks alternate so that LEARN, PRACTICE, TEST and ANALYSE print in
        ' bold inside one running paragraph. Their order here is their reading order.
        p1b.Add(New Chunk(" SOLRENOR’s training methodology called the Cult Metamorphosis, emphasises on the four simple blocks ", subheading1))
        p1b.Add(New Chunk(" LEARN, PRACTICE, TEST, ANALYSE. ", bold))
        p1b.Add(New Chunk(" Attend your classes and  ", subheading1))
        p1b.Add(New Chunk(" LEARN. PRACTICE ", bold))
        p1b.Add(New Chunk(" as advised and complete your homework in time. Attempt the ", subheading1))
        p1b.Add(New Chunk(" TESTs ", bold))
        p1b.Add(New Chunk(" scheduled at regular intervals.  ", subheading1))
        p1b.Add(New Chunk(" ANALYSE ", bold))
        p1b.Add(New Chunk(" your mistakes and improve upon. It is very evident that your dream of studying at an IIT can be achieved in a simplistic manner if you follow the guidelines given by SOLRENOR.  It is our confidence that makes us say that if you don’t achieve, we’ll give you a refund of the Total Fee paid to SOLRENOR as mentioned in ", subheading1))
        p1b.Add(New Chunk("  Annexure A.", bold))
        p1b.Add(phraseset)
        p1b.Add(phraseset)
        p1b.Add(New Chunk(" Now both SOLRENOR and Parents/legal Guardian enter into this contract of Success Guarantee Challenge on the following Terms and Conditions:  ", subheading1))
        p1b.Add(phraseset)

        ' Clause numbers are typed into the text. Inserting or removing a clause means renumbering
        ' the later ones by hand, including the 5) to 12) labels in the clause table further down.
        p1b.Add(New Chunk("      1)" & vbTab & "This Success Guarantee Challenge Contract would be read as part and parcel of the terms of Enrolment Form cum Enrolment Contract and the both would supplement each other. ", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("      2) SOLRENORMethodology", bold))
        p1b.Add(phraseset)

        ' Leading spaces and tabs produce the visual indent of the sub-items. There is no list
        ' object, so each item's indentation depends only on this whitespace.
        p1b.Add(New Chunk("         " & vbTab & "a)" & vbTab & "As enumerated above, SOLRENOR will Follow a 4 step Training Methodology and deliver its part with diligence. ", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("         " & vbTab & "     i)" & vbTab & "LEARN – Here SOLRENOR Teachers will explain the concepts to students within the constraint of time to optimise performance of the entire class.", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("         " & vbTab & "    ii)" & vbTab & "PRACTICE – Here SOLRENOR will give sufficient home assignments either digitally to be attempted on a Tab or printed assignments.", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("         " & vbTab & "    iii)" & vbTab & "TESTS – Tests will be conducted to provide students feedback about their Learning and Practice.", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("         " & vbTab & "    iv)" & vbTab & "TEST ANALYSIS – Analysis of Tests to improve the examination temperament.", subheading1))
        p1b.Add(phraseset)

        ' Items b) to e) start with fewer leading spaces than a). Each item's indent is set by its
        ' own text, not by a shared setting.
        p1b.Add(New Chunk("        b)" & vbTab & "Student’s attendance records will be maintained. Student and parent/Legal Guardianshould check these attendance records online on SOLRENOR’s designated website. ", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("        c)" & vbTab & "SOLRENOR will provide the data tracking on performance of students, including major tests attempted and completed on regular basis, cumulative performance which would assist students in achieving as per their potential. The Student/Parents/Legal Guardian duly undertake that they would work effectively on key non-performing areas identified by SOLRENOR from time to time and shall be open to impromptu assessment on any given scheduled date and time. ", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("        d)" & vbTab & "SOLRENOR will provide parents a periodic report on the Attendance, completion of Assignments and performance in Tests. These reports will be available online or will be emailed to the Student / Parents / Legal Guardian. ", subheading1))
        p1b.Add(phraseset)

        p1b.Add(New Chunk("        e)" & vbTab & "SOLRENOR will conduct regular review meeting (PTMs) and it is expected that parents would attend the same without fail. ", subheading1))
        p1b.Add(phraseset)

        p2bcell.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        p2bcell.BorderWidth = 0
        ' Added as the sixth row of supertable1.
        supertable1.AddCell(p2bcell)
        doc.NewPage()
        '-----------------------------------------------------------


        Dim p1c = New Phrase("", FontFactory.GetFont("calibri", 10, Font.NORMAL))
        ' Third body cell. It holds clause 3 with its lettered duties and bullet points, and it
        ' ends with the heading of clause 4.
        Dim p3cell = New PdfPCell(p1c)
        p3cell.SetLeading(0, 2)
        ' Numbered clause headings use the 10-point bold font.
        p1c.Add(New Chunk("      3)" & vbTab & "Duties & Responsibilities of the Student and Parents", bold))
        p1c.Add(phraseset)

        ' Lettered duties under a clause use the 9-point bold1, so they print a step smaller than
        ' the numbered heading above them.
        p1c.Add(New Chunk("           a)" & vbTab & " Maintain attendance 95% or above irrespective of any constraints.", bold1))
        p1c.Add(phraseset)

        ' Each bullet is a literal • character followed by spacing. Every bullet is one Chunk,
        ' followed by a line break.
        p1c.Add(New Chunk("                         •  It is expected that the student will attend all the classes as and when scheduled by SOLRENOR. It is because all the classes in SOLRENOR weave like a chain. The concepts covered in a class may be linked to concepts covered in the previous class. Hence, if a student misses a class, he/she may fail to understand the next class also. The student and parents agree that they are eligible for refund only if student’s attendance is at least 95% of total number of classes scheduled till the JEE Main & Advanced. However, if the student is appearing/ attending/ participating in KVPY interviews, International Olympiad camps, then he/she would be granted leave from respective classes and the absence period would not be counted for purpose of attendance (subject to submission of valid proof and SOLRENOR’s approval). ", subheading1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The Student and the Parents/Legal Guardian agree that the student shall not miss the classes even if the venue of classes/sessions has changed due to unavoidable circumstances. They shall make all arrangements on their own to attend all classes.", subheading1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The Student and the Parents/Legal Guardian duly understand and acknowledge that preparation for JEE Main & Advanced exam requires exhaustive hard work, extensive study, motivation and self-confidence. Thus, the student undertakes to take all strict measures to rigorously follow the teaching methodology as guided by SOLRENOR and maintain regular fitness regime as a healthy mind lives in a healthy body. The student/parents duly understand that merely by registering under this challenge would not guarantee them success. It’s only if they follow the study modules strictly without absenteeism and with utmost dedication, they would get the desired success.", subheading1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The student and the parents duly undertake that the student will actively participate, and the Parents will encourage and motivate the Student regularly to attend all the classes, Doubt Removal sessions, attempt all Tests, do proper Test Analysis and any further Sessions scheduled by SOLRENOR to improve the Academic Performance of the studentat all times.", subheading1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The student and the parents agree to be conscious about the health of the student throughout the period of preparation for the challenge. Poor health or medical conditions will not be a criteria for relaxation in the norms of the challenge.", subheading1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The student and the parents agree that the student will follow the guidance given from time to time and will follow the weekly time table that is part of academic calendar prepared by SOLRENOR. The student and parents further undertake to put all their best efforts in achieving the desired results as predicted by SOLRENOR. The Student/Parents/Legal Guardian agree for viewing, assessing & responding to all communications/SMS etc., which will be available on the portal for eCultMetamorphosis or sent to their email ID / mobile etc. Any communication sent on the registered email ID / mobile of the student / parents will be considered as delivered. Please check Spam mails also carefully.", subheading1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("           b) Complete 99% of Homework and Assignments & Score minimum 95% in every Random Assignment Test (RAT).", bold1))
        p1c.Add(phraseset)
        ' These three chunks form one sentence with "Core Assignments" in bold. They must stay in
        ' this order with no line break between them.
        p1c.Add(New Chunk("                         •" & vbTab & "Student must do all the ", subheading1))
        p1c.Add(New Chunk(" Core Assignments  ", bold1))
        p1c.Add(New Chunk(" sincerely. Assignment score as printed in the periodic report will be a measure of completion of the assignment. A student must complete 99% of homework & assignments.", subheading1))
        p1c.Add(phraseset)

        ' This paragraph has no bullet or leading spaces, so it starts at the cell's left edge.
        p1c.Add(New Chunk(" Homework includes the printed study material with practice problems, Archive of previous years of questions from JEE Advanced, JEE Main, Review Package, Grand Master Package, and all assignments in the Digital Notebook (TAB) etc.", subheading1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("                         •" & vbTab & "In order to ascertain if the student is doing the assignments sincerely or not SOLRENOR will conduct a test called  ", subheading1))
        p1c.Add(New Chunk(" RAT (Random Assignment Test). ", bold1))
        p1c.Add(New Chunk(" This test will consist questions from assignments only and the score will be called ", subheading1))
        p1c.Add(New Chunk(" RAT Score. ", bold1))
        p1c.Add(New Chunk(" Score in the RAT test will measure the Sincerity with which the assignments are done. Every student is required to score minimum 95% in every RAT test. Cheating will render the Student / Parents ineligible for the refund. ", subheading1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("                         •" & vbTab & "Student can request for extra support classes if he / she fails to understand a concept, but it is expected that student is able to solve atleast 95% of the questions discussed in the class / Doubt Removal sessions whenever asked on a random basis without any revision. If this condition is not satisfied, then it would mean that the student is not studying sincerely.", subheading1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("           c)" & vbTab & "Attempt 100% of Tests conducted.", bold1))
        p1c.Add(phraseset)
        p1c.Add(New Chunk("                         •" & vbTab & "The student and the Parents/Legal Guardian agree that the student will attend ALL the Tests scheduled by SOLRENOR without exceptions. The tests include Chapter Tests, Phase Tests, Parents Monitored Tests, Random Assignment Tests (RAT), Reshuffling Tests, AIITS, Ai2TS, AITS, myPAT and other tests recommended by SOLRENOR. Every student is required to attend 100% of Tests scheduled by SOLRENOR.", subheading1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("           d)" & vbTab & "Attend 100% Test Analysis Sessions.", bold1))
        p1c.Add(phraseset)

        p1c.Add(New Chunk("                         •" & vbTab & "The student and the parents agree that the student will do a Proper Test analysis of every test taken and approach the respective teachers to plug the loop holes on conceptual misunderstanding. Student shall get the same verified by his/her subject teacher of SOLRENOR for this activity immediately but not later than 10 days from the completion of each and every test conducted by SOLRENOR.  Every student is required to complete 100% Test Analysis for each and every test taken.", subheading1))
        p1c.Add(phraseset)

        ' No line break follows this heading. The next content printed is the dot row and then the
        ' lettered clauses of mysubtable1, which belong under it.
        p1c.Add(New Chunk("      4)" & vbTab & "Other clauses for Eligibility for Refund under this contract.", bold))

        p3cell.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        p3cell.BorderWidth = 0
        ' Seventh row of supertable1.
        supertable1.AddCell(p3cell)

        ' Clause table with relative widths of 20:500. The label column gets 20/520, about
        ' 3.8% of the table. The table is 90% of the page width and right-aligned
        ' (ALIGN_RIGHT), so the lettered clauses appear indented from the left.
        Dim mysubtable1 As PdfPTable = New PdfPTable(2)
        ' On A4 the usable width is 555 points, so this table is 499.5 points wide. The label
        ' column gets 20/520 of that, about 19.2 points, and right alignment leaves about 55.5
        ' points of indent on the left.
        mysubtable1.WidthPercentage = 90
        mysubtable1.HorizontalAlignment = Element.ALIGN_RIGHT
        mysubtable1.SpacingAfter = 10
        ' In VB, New Single(1) {} has an upper bound of 1, so it holds two entries. That gives one
        ' width per column, as SetWidths needs.
        Dim wsp As Single() = New Single(1) {}
        wsp(0) = 20.0F
        wsp(1) = 500.0F
        mysubtable1.SetWidths(wsp)

        '-----------------------------------
        Dim mysub1rowcell1 As PdfPCell = New PdfPCell(New Phrase(" a)  ", subheading1))
        ' Each clause is a label cell followed by a text cell, which together fill one two-column
        ' row. Adding one without the other would push every later label into the text column.
        mysub1rowcell1.SetLeading(0, 2)
        mysub1rowcell1.Border = 0
        ' Only the a) label sets justified alignment. The other labels keep the default alignment.
        mysub1rowcell1.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell1)

        ' This text opens with a tab and a space, while the other clause texts begin with spaces
        ' only.
        Dim mysub1rowcell2 As PdfPCell = New PdfPCell(New Phrase(vbTab & " The student and the parents agree to attend all  review meetings (PTM) where the status of Homework completion and performance of the student in various tests will be briefed by a support teacher. The students and parents shall collect this Assessment Report after attending the PTM for their records.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" b)  ", subheading1))
        ' The same two variables are reused for every clause. A new PdfPCell is created each time,
        ' so each row gets its own cell objects.
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase(" The parents shall maintain all necessary records, note books where in the student has solved all his/her assignments, test analysis etc. in support of all the points that are mentioned herein.  SOLRENOR has full right to request the parents to submit these records as proof of their refund claim.  ", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '---------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" c)  ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)
        mysub1rowcell2 = New PdfPCell(New Phrase("  The student and the parents agree that it is their responsibility to formally inform/ notify SOLRENOR of any change in their contact details to ensure that all important communications are reaching them. Failure to do so by the student/ parent will not render SOLRENOR liable in any manner whatsoever and the communications will continue to be sent to the original contact details provided at the time of admission. Since this is likely to impact the performance of the student, therefore this will render the student / parents ineligible for the refund.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '----------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" d)  ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)
        mysub1rowcell2 = New PdfPCell(New Phrase("  The student and the parents agree to register for JEE Main & Advanced Exam as per the Year of Enrolment. It will be the sole responsibility of the parents and student to register & finally appear for the said exam timely on the said day, failing which they would be disentitled for any refund under this contract.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '----------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" e)  ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)
        mysub1rowcell2 = New PdfPCell(New Phrase("   The studentand the parents may seek upgradation of their programme from Classroom to Integrated Program and would be allowed to change the study centre/programme by paying the difference in fees (and applicable taxes) and completing all the formalities and subject to availability of seats or location. However, they will not be entitled for refund of fees in case the student leaves the programme/challenge midway for any reason whatsoever.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '--------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" f)  ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)
        mysub1rowcell2 = New PdfPCell(New Phrase("   The student and the parents agree that the parents/ student is eligible for the refund only if they approach jointly with a written request to SOLRENOR’s Academic Operations Manager / Centre Head of the same study centre from where student has completed SOLRENOR’s course within a period of 30 days of announcement of JEE Advanced results in the target year as per SOLRENOR’s enrolment contract.  If the student and parents fail to submit their claim with all the reports collected in Review meeting, their claim automatically becomes invalid. Parents shall obtain the proper acknowledgement from SOLRENOR authority while submitting their claim.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '--------------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" g) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable1.AddCell(mysub1rowcell1)
        mysub1rowcell2 = New PdfPCell(New Phrase("   The student and the parents are eligible for the refund only if the parents have paid the entire Programme Fee and Success Guarantee Challenge Administration Fee (and applicable taxes) as per the Due dates mentioned in the Fee plan without any fail. Defaults in payments of any Fee or taxes would debar them from claiming any refund under this contract.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable1.AddCell(mysub1rowcell2)
        '-------------------------------------------------------------------------
        Dim p11 = New Phrase("", FontFactory.GetFont("calibri", 10, Font.NORMAL))
        ' The single dot is a Chunk with subheading1, so it prints in 10-point Helvetica whatever
        ' font p11 was created with.
        Dim p3Acell = New PdfPCell(p11)
        p3Acell.SetLeading(0, 2)

        p11.Add(New Chunk("     .", subheading1))

        p3Acell.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        p3Acell.BorderWidth = 0
        supertable1.AddCell(p3Acell)

        ' Same 20:500 split as mysubtable1 but at full width, so the numbered clauses start
        ' further left than the lettered ones above.
        Dim mysubtable2 As PdfPTable = New PdfPTable(2)
        ' Full width is 555 points, with a label column of 20/520 × 555, about 21.3 points. At 100
        ' percent the right alignment has no visible effect.
        mysubtable2.WidthPercentage = 100
        mysubtable2.HorizontalAlignment = Element.ALIGN_RIGHT
        mysubtable2.SpacingAfter = 10
        Dim wsp1 As Single() = New Single(1) {}
        wsp1(0) = 20.0F
        wsp1(1) = 500.0F
        mysubtable2.SetWidths(wsp1)

        '-----------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 5) ", subheading1))
        ' Numbering continues from the "4)" heading in p3cell, so these labels run from 5) to 12).
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   Subject to other provisions of this contract, in case the student, subject to complying with all the terms and conditions of this agreement, fails to achieve the rank predicted by SOLRENOR, then SOLRENOR shall refund the entire fee received by it (except GST & other statutory dues or Government taxes/ levies which cannot be refunded) in proportionate to rank achieved vs rank as per SGC grid.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 6) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   The student and the parents agree that SOLRENOR has absolute discretion in all of its operational and educational matters and offerings and that the student and parents accept and comply with those decisions.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '----------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 7) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   The student and the parents declare that SOLRENOR will have sole claim over the outstanding academic performance of the student in all the competitive exams throughout their tenure with SOLRENOR including but not limiting to JEE Main & JEE Advanced and if any institute claims the result of the student, the same would disentitle them from any reward / refund under any contract with SOLRENOR. Besides, SOLRENOR shall be entitled to claim damages which shall not be less than 200 lacs. Such damages shall be payable on demand within 15 days of receiving notice for such a demand from SOLRENOR. If the damages are not paid within 15 days, then interest @18% compoundable quarterly shall be payable.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '-----------------------------------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 8) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   The student and the parents duly acknowledge that the books and study material provided through SOLRENOR to the student during the course of study at SOLRENOR are the intellectual property of Elnotor Cognitions Pvt Ltd and solely for personal purposes and not for commercial use. They further undertake that they shall not make copies of the books and study material provided by(Elnotor Cognitions Pvt Ltd) through SOLRENOR nor shall provide / share/ give / distribute it to anyone else.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '---------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 9) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   In the event of any dispute between the parties regarding the interpretation of clauses of this contract or enrolment form cum enrolment contract or any claim etc. arising out of taking admission in SOLRENOR, the matter shall be referred to the Sole Arbitrator appointed by SOLRENOR Limited. The arbitration proceedings shall be conducted in accordance with the provisions of the Arbitration & Conciliation Act, 1996 and statutory modification thereof & rules made thereunder.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '---------------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 10) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   Subject to clauses as mentioned in this contract in case of any dispute, the jurisdiction will be an appropriate court/forum in Delhi / New Delhi only.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '---------------------------------------
        mysub1rowcell1 = New PdfPCell(New Phrase(" 11) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   Threatening any SOLRENOR employee for any reason will render the student & parents liable for criminal prosecution & a civil suit for damages.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '-------------------------------------------------

        mysub1rowcell1 = New PdfPCell(New Phrase(" 12) ", subheading1))
        mysub1rowcell1.Border = 0
        mysub1rowcell1.SetLeading(0, 2)
        mysubtable2.AddCell(mysub1rowcell1)

        mysub1rowcell2 = New PdfPCell(New Phrase("   SOLRENOR reiterates that, the main purpose of this contract is to infuse the confidence in the minds of the students and parents on SOLRENOR’s teaching methodology and quality of training for JEE Main & Advanced exams. SOLRENOR will take all possible care with full responsibility to make the student qualify in this exam with best possible rank as the career of the student is most important to us. Although student will have the advantage of SOLRENOR’s guidance, the final outcome will depend a lot on his/ her hard work and motivation. Please do not ignore studies because you have been given a guarantee of refund. No amount of money can compensate loss of time, marks & loss of rank in JEE Main & Advanced exams.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)
        '------------------------------------------
        '----------------------------------------------------------------
        mysub1rowcell2 = New PdfPCell(New Phrase(" Procedure to Claim Refund", bold1))
        ' Colspan 2 lets this heading, and each paragraph after it, cover both columns. Every such
        ' cell is a full row on its own.
        mysub1rowcell2.Border = 0
        mysub1rowcell2.Colspan = 2
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)

        mysub1rowcell2 = New PdfPCell(New Phrase(" As mentioned in the Contract, SOLRENOR will provide periodic reports regularly to the student / parents through website download/email/ review meetings. These reports will carry the information regarding number of classes conducted in the month attended by the student, number of assignments solved by the students, Score in Assignments and Score in Tests. It is expected that student / parents will keep a printout of all such reports in safe custody. In case of any ambiguity, Parents will intimate the authorised person of the centre / centre head in writing and obtain acknowledgement within reasonable time but not later than 4 weeksof the event taking place.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.Colspan = 2
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)

        mysub1rowcell2 = New PdfPCell(New Phrase(" In order to claim refund, student / parents should submit a copy of all the reports given by SOLRENOR with a claim request on prescribed form, within 30 days of the announcement of the JEE Main & Advanced result. If the student is eligible for the refund as per the eligibility criterion, the refund (except GST & other statutory dues or Government taxes / levies which cannot be refunded) will be processed within 90 days of receipt of the claim subject to fulfilment of the above criterion and subject to proper audit.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.Colspan = 2
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)

        mysub1rowcell2 = New PdfPCell(New Phrase(" I have Read the above, showed it to my legal counsel and have accepted all the terms & conditions stipulated above.", subheading1))
        mysub1rowcell2.Border = 0
        mysub1rowcell2.Colspan = 2
        mysub1rowcell2.SetLeading(0, 2)
        mysub1rowcell2.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        mysubtable2.AddCell(mysub1rowcell2)

        ' Signature block with a label in one column and a blank line in the other. The
        ' leading of 8 on spc opens a large gap above the first signature line. The empty
        ' full-width rows c2 and c5 separate the three signatories.
        Dim mysubtable3 As PdfPTable = New PdfPTable(2)
        ' Two equal columns across the full 555 points, so each label and each signature line gets
        ' half the width.
        mysubtable3.WidthPercentage = 100
        ' A spacer that spans both columns and forms the first row. Its leading sets the gap above
        ' the signatures.
        Dim spc = New PdfPCell(phraseset)
        spc.Border = 0
        spc.SetLeading(0, 8)
        spc.Colspan = 2
        Dim c0 = New PdfPCell(New Phrase("Student Name & Signatures", subheading1))
        c0.Border = 0
        ' Leading of 3 times the 10-point font gives 30-point lines, which leaves room to sign.
        c0.SetLeading(0, 3)
        Dim c1 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        c1.Border = 0
        c1.SetLeading(0, 3)
        ' An empty phrase gives a cell whose height comes from padding alone, a thin gap between
        ' two signatories.
        Dim c2 = New PdfPCell(New Phrase("", subheading1))
        c2.Border = 0
        c2.Colspan = 2
        Dim c3 = New PdfPCell(New Phrase("Parent’s / Legal guardian’s Name & Signatures", subheading1))
        c3.Border = 0
        c3.SetLeading(0, 3)
        Dim c4 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        c4.Border = 0
        c4.SetLeading(0, 3)
        Dim c5 = New PdfPCell(New Phrase("", subheading1))
        c5.Border = 0
        c5.Colspan = 2
        Dim c6 = New PdfPCell(New Phrase("Signature of SOLRENOR Official/Seal", subheading1))
        c6.Border = 0
        c6.SetLeading(0, 3)
        Dim c7 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        c7.Border = 0
        c7.SetLeading(0, 3)

        ' Added in row order: spc, then c0 with c1, c2, c3 with c4, c5, and c6 with c7. That makes
        ' six rows, each filling both columns.
        mysubtable3.AddCell(spc)
        mysubtable3.AddCell(c0)
        mysubtable3.AddCell(c1)
        mysubtable3.AddCell(c2)
        mysubtable3.AddCell(c3)
        mysubtable3.AddCell(c4)
        mysubtable3.AddCell(c5)
        mysubtable3.AddCell(c6)
        mysubtable3.AddCell(c7)
        '-----------------------------------------------------------------------------
        doc.NewPage()
        ' One-column heading table for the annexure, printed just before the rank grid.
        Dim annexureHeadingTable As PdfPTable = New PdfPTable(1)
        ' One column at full width, so the heading cell spans the usable page width.
        annexureHeadingTable.WidthPercentage = 100
        ' 14-point bold. The newlines added before and after "Annexure-A" put space above and
        ' below the heading.
        Dim p131 = New Phrase("", FontFactory.GetFont("calibri", 14, Font.BOLD))
        Dim p3A1cell = New PdfPCell(p131)
        p3A1cell.SetLeading(0, 2)
        p3A1cell.Border = 0
        p3A1cell.HorizontalAlignment = Element.ALIGN_CENTER
        p131.Add(phraseset)
        Dim p12 = New Paragraph
        p12.Add("Annexure-A")
        p131.Add(p12)

        p131.Add(phraseset)

        annexureHeadingTable.AddCell(p3A1cell)

        ' The annexure grid has four columns. The Colspan values of the cells in every row
        ' below must sum to 4, for example 2 + 2 for the programme headers and four single
        ' cells per data row. Otherwise later cells shift into the wrong column.
        supertable = New PdfPTable(4)
        ' Full width with default equal column widths, so each of the four grid columns gets 555 /
        ' 4 = 138.75 points.
        supertable.WidthPercentage = 100

        Dim dtpdf1 As New DataTable
        Dim dspdf1 As New DataSet
        ' The 'Check' query ran with the caller's regno. This 'View' query runs with the stored
        ' RegNo that was assigned to regno after it.
        Dim dapdf1 As New SqlDataAdapter("EXEC sp_SGCContract @RegNo, 'View'", CN)
        dapdf1.SelectCommand.Parameters.AddWithValue("@RegNo", If(regno, ""))
        dapdf1.SelectCommand.CommandType = CommandType.Text
        dapdf1.SelectCommand.CommandTimeout = 500
        ' Fill loads the first result set into dtpdf1. Its rows become the unshaded grid rows
        ' further down.
        dapdf1.Fill(dtpdf1)

        If dtpdf1.Rows.Count = 0 Then
            strMsg = "Details not available."
            GoTo Enders
        End If

        supertable.DefaultCell.PaddingLeft = 50
        supertable.DefaultCell.PaddingBottom = 50
        Dim p14Acell As PdfPCell
        p14Acell = New PdfPCell(New Phrase("", FontFactory.GetFont("calibri", 10, Font.BOLD)))
        p14Acell = New PdfPCell(phraseset)
        ' Border 0 keeps this spacer row invisible.
        p14Acell.Border = 0
        ' Full-width spacer forming the grid's first row.
        p14Acell.Colspan = 4

        ' Two header cells of two columns each: the integrated programme on the left half, the
        ' non-integrated programme on the right. The scenario cells that follow must keep this
        ' left-to-right order.
        Dim p161X As New PdfPCell(New Phrase("Your Rank Potential Index (RPI) If you join SOLRENOR Integrated School Program",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .Colspan = 2,
              .BackgroundColor = Color.ORANGE
            }


        Dim p141X As New PdfPCell(New Phrase("Your Rank Potential Index (RPI) If you join SOLRENOR Non-Integrated Classroom Program",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .Colspan = 2,
              .BackgroundColor = Color.ORANGE
            }


        ' p151X and p152X sit under the integrated heading, and p171X and p172X under the
        ' non-integrated one, one column each.
        Dim p151X As New PdfPCell(New Phrase("Optimum output with best efforts from the students and parental support",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .BackgroundColor = Color.ORANGE
            }

        Dim p152X As New PdfPCell(New Phrase("Worst Case Scenario when the efforts from the student are good but not the best possible but parental support is optimum",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .BackgroundColor = Color.ORANGE
            }

        Dim p171X As New PdfPCell(New Phrase("Optimum output with best efforts from the students and parental support",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .BackgroundColor = Color.ORANGE
            }

        Dim p172X As New PdfPCell(New Phrase("Worst Case Scenario when the efforts from the student are good but not the best possible and parental support is optimum",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .BackgroundColor = Color.ORANGE
            }

        ' These values are read by column position, not by name. The 'Check' result must keep
        ' these four figures in columns 4 to 7 and the grid values in columns 8 to 11.
        Dim p121X As New PdfPCell(New Phrase(dtpdf.Rows(0)(4).ToString(), FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .HorizontalAlignment = Element.ALIGN_CENTER
            }

        Dim p122X As New PdfPCell(New Phrase(dtpdf.Rows(0)(5).ToString(), FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .HorizontalAlignment = Element.ALIGN_CENTER
            }

        Dim p123X As New PdfPCell(New Phrase(dtpdf.Rows(0)(6).ToString(), FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .HorizontalAlignment = Element.ALIGN_CENTER
            }

        Dim p124X As New PdfPCell(New Phrase(dtpdf.Rows(0)(7).ToString(), FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .HorizontalAlignment = Element.ALIGN_CENTER
            }

        ' Full-width band that titles the rank rows that follow.
        Dim p1251X As New PdfPCell(New Phrase("SUCCESS GUARANTEE CHALLENGE CONTRACT RANKS",
                                              FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .HorizontalAlignment = Element.ALIGN_CENTER,
              .Colspan = 4,
              .BackgroundColor = Color.ORANGE
            }

        ' Second pair of programme headings, repeated directly above the rank rows.
        Dim p126X As New PdfPCell(New Phrase("SOLRENOR Integrated School Program",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .Colspan = 2,
              .HorizontalAlignment = Element.ALIGN_CENTER,
              .BackgroundColor = Color.ORANGE
            }

        Dim p127X As New PdfPCell(New Phrase("SOLRENOR Non-Integrated Classroom Program",
                                             FontFactory.GetFont("calibri", 10, Font.BOLD))) With {
              .Colspan = 2,
              .HorizontalAlignment = Element.ALIGN_CENTER,
              .BackgroundColor = Color.ORANGE
            }

        ' Header rows in order: spacer (4), two programme headings (2 + 2), four scenario cells (1
        ' each), the four figures from the 'Check' row (1 each), the ranks band (4), and the two
        ' programme headings again (2 + 2). That is six rows, each totalling 4.
        supertable.AddCell(p14Acell)
        supertable.AddCell(p161X)
        supertable.AddCell(p141X)
        supertable.AddCell(p151X)
        supertable.AddCell(p152X)
        supertable.AddCell(p171X)
        supertable.AddCell(p172X)

        ' The figures from columns 4 to 7 of the first 'Check' row line up under the four scenario
        ' cells above them, in the same order.
        supertable.AddCell(p121X)
        supertable.AddCell(p122X)
        supertable.AddCell(p123X)
        supertable.AddCell(p124X)
        supertable.AddCell(p1251X)
        supertable.AddCell(p126X)
        supertable.AddCell(p127X)


        ' Font size shared by the grid values and the CAT13 footnote.
        Dim fontsize = 10
        ' Adds one grid row per row of the 'Check' result. Columns 8 to 11 give exactly four
        ' cells, shaded orange to match the header bands.
        For i As Integer = 0 To dtpdf.Rows.Count - 1
            ' With three 'Check' rows this adds twelve shaded cells, which make three full grid
            ' rows. If a result has fewer than 12 columns, the indexer throws at the first missing
            ' column, after the cells before it in that row have been added.
            For j As Integer = 8 To 11
                Dim cell As PdfPCell
                Dim phrase As Phrase
                ' A NULL value becomes "" through DBNull.ToString, so an empty cell still takes
                ' its place and the row stays aligned.
                phrase = New Phrase(dtpdf.Rows(i)(j).ToString(), FontFactory.GetFont("calibri", fontsize, Font.NORMAL, Color.BLACK))
                cell = New PdfPCell(phrase)
                cell.BackgroundColor = Color.ORANGE
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                supertable.AddCell(cell)
            Next
        Next


        ' Adds one grid row per row of the 'View' result from columns 12 to 15, unshaded. A
        ' result with fewer than 16 columns makes the row indexer throw.
        For i As Integer = 0 To dtpdf1.Rows.Count - 1
            For j As Integer = 12 To 15
                Dim cell As PdfPCell
                Dim phrase As Phrase
                phrase = New Phrase(dtpdf1.Rows(i)(j).ToString(), FontFactory.GetFont("calibri", fontsize, Font.NORMAL, Color.BLACK))
                cell = New PdfPCell(phrase)
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                supertable.AddCell(cell)
            Next
        Next

        ' The footnote is a full-width row added only for this category value. For other
        ' categories the grid goes straight to the signature rows.
        If category = "CAT13" Then
            Dim phraserpi = New Phrase("* This number is subjected change based on the result released. Last year 31,980 students qualified JEE Advanced inthe common merit list so, the higher of two will be taken. i.e. either 31,980 or the last rank released.", FontFactory.GetFont("calibri", fontsize, Font.NORMAL, Color.BLACK))
            ' Spans all four columns, with 8 points of padding and 20-point lines from a leading
            ' of 2 at the 10-point size.
            Dim p16 = New PdfPCell(phraserpi)
            p16.Colspan = 4
            p16.Padding = 8
            p16.SetLeading(0, 2)
            p16.HorizontalAlignment = Element.ALIGN_LEFT
            supertable.AddCell(p16)
        End If

        ' The annexure repeats the signature block inside the four-column grid. Each label and
        ' each line spans 2 columns and each spacer spans 4, so every row still totals 4.
        Dim p14A As PdfPCell
        ' The spacer uses the shared newline phrase with leading 8, the same gap that spc gives
        ' above the first signature block.
        p14A = New PdfPCell(phraseset)
        p14A.Border = 0
        p14A.SetLeading(0, 8)
        p14A.Colspan = 4
        Dim p14A0 = New PdfPCell(New Phrase("Student Name & Signatures", subheading1))
        p14A0.Border = 0
        p14A0.SetLeading(0, 3)
        p14A0.Colspan = 2
        Dim p14A1 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        p14A1.Border = 0
        p14A1.SetLeading(0, 3)
        p14A1.Colspan = 2
        Dim p14A2 = New PdfPCell(New Phrase("", subheading1))
        p14A2.Border = 0
        p14A2.Colspan = 4
        Dim p14A3 = New PdfPCell(New Phrase("Parent’s / Legal guardian’s Name & Signatures", subheading1))
        p14A3.Border = 0
        p14A3.SetLeading(0, 3)
        p14A3.Colspan = 2
        Dim p14A4 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        p14A4.Border = 0
        p14A4.SetLeading(0, 3)
        p14A4.Colspan = 2
        Dim p14A5 = New PdfPCell(New Phrase("", subheading1))
        p14A5.Border = 0
        p14A5.Colspan = 4
        Dim p14A6 = New PdfPCell(New Phrase("Signature of SOLRENOR Official/Seal", subheading1))
        p14A6.Border = 0
        p14A6.SetLeading(0, 3)
        p14A6.Colspan = 2
        Dim p14A7 = New PdfPCell(New Phrase(": - __________________________________", subheading1))
        p14A7.Border = 0
        p14A7.SetLeading(0, 3)
        p14A7.Colspan = 2

        ' Rows in order: spacer (4), student label and line (2 + 2), gap (4), parent label and
        ' line (2 + 2), gap (4), official label and line (2 + 2).
        supertable.AddCell(p14A)
        supertable.AddCell(p14A0)
        supertable.AddCell(p14A1)
        supertable.AddCell(p14A2)
        supertable.AddCell(p14A3)
        supertable.AddCell(p14A4)
        supertable.AddCell(p14A5)
        supertable.AddCell(p14A6)
        supertable.AddCell(p14A7)

        ' Every check that can jump to Enders comes before this Open, so a missing record
        ' stops the run before any content is added. The Add calls below also fix the page
        ' order, whatever order the tables were built in. That is why the cell appended to
        ' supertable1 after mysubtable1 was started still prints before the lettered clauses.
        doc.Open()
        doc.Add(supertable1)
        doc.Add(mysubtable1)
        doc.Add(mysubtable2)
        doc.Add(mysubtable3)
        doc.Add(annexureHeadingTable)
        doc.Add(supertable)

        ' Close completes the PDF before it is opened below. Starting the viewer earlier would
        ' show an incomplete file.
        doc.Close()
        ' FileStream.Close may be called more than once. Closing here raises no error even when
        ' the writer has already closed the stream during doc.Close.
        objFilestream.Close()
        ' Starts the file by its path, so the program associated with .pdf opens it. On Linux through
        ' xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
        Dim oProcess As New Process()
        oProcess.StartInfo.FileName = outputFilePath
        ' The quotes keep a path with spaces as one argument, for example "/tmp/R
        ' 1_SGCContractX.pdf". On other platforms FileName stays the PDF path and no arguments are
        ' passed.
        If Environment.OSVersion.Platform = PlatformID.Unix Then oProcess.StartInfo.Arguments = """" & outputFilePath & """" : oProcess.StartInfo.FileName = "xdg-open"
        oProcess.StartInfo.CreateNoWindow = True
        ' Start returns once the viewer is launched and does not wait for it to exit. strMsg is
        ' therefore returned as "" straight away.
        oProcess.Start()

' Every early exit lands here with strMsg holding the reason. No viewer is started in those cases.
Enders:
        ' Returns "" after the viewer is started, or one of the messages set by the early exits.
        Return strMsg
    End Function


    ''' <summary>
    ''' Adds two rows to the given one-column table: the logo, then an empty left-aligned cell
    ''' beneath it.
    ''' </summary>
    Private Shared Sub Addimagefl(table As PdfPTable)

        ' Directory of the running assembly. The logo path is built from it, not from the current
        ' working directory.
        Dim path As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
        ' Removes "file:\" and "bin\Debug\" from the directory text where present, to reach the
        ' folder expected to hold flogo.png. If that file is missing, Image.GetInstance throws.
        ' PrintSGCContract calls this after the 'Check' query and outside any Try, so the failure
        ' reaches its caller as an exception rather than a strMsg.
        Dim innerFilepath As String = Replace(Replace(path, "file:\", ""), "bin\Debug\", "").ToString
        ' Adding an image
        Dim logo As Image = Image.GetInstance(innerFilepath + "\flogo.png")
        ' Scales the image to fit within 80 × 30 points while keeping the aspect ratio. For
        ' example, a 400 × 100 image becomes 80 × 20.
        logo.ScaleToFit(80.0F, 30)
        ' Border 0 on the image as well as on its cell, so neither one draws a frame.
        logo.Border = 0

        ' The cell is built directly around the scaled image.
        Dim LogoCell = New PdfPCell(logo)
        ' 40 points fits the logo's maximum height of 30 points plus the 5-point top padding.
        LogoCell.FixedHeight = 40
        LogoCell.PaddingTop = 5.0F
        LogoCell.HorizontalAlignment = Element.ALIGN_CENTER
        ' Baseline alignment places the logo against the cell's text baseline instead of centring
        ' it vertically.
        LogoCell.VerticalAlignment = Element.ALIGN_BASELINE
        LogoCell.Border = 0
        ' The logo becomes the first row of the given table.
        table.AddCell(LogoCell)


        Dim titlep = New Phrase("", FontFactory.GetFont("calibri", 10, Font.BOLD, Color.BLACK))
        Dim pcell = New PdfPCell(titlep) With {
                .Border = 0,
                .HorizontalAlignment = Element.ALIGN_LEFT
            }
        ' Zero leading keeps the empty cell at minimal height.
        pcell.SetLeading(0, 0)
        ' The empty cell becomes the second row. In PrintSGCContract the title cells follow it.
        table.AddCell(pcell)


    End Sub
End Class
