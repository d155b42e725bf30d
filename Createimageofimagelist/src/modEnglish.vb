''' <summary>
''' 英語表示用 ( English_lang_Flg = True の時に使用 )
''' メッセージ番号から英語のメッセージを返し、フォームのコントロールの表示を英語にする。
''' </summary>
Module modEnglish

    'メッセージ番号に対応する英語のメッセージ
    Public Function Message_English_Change(No As Integer) As String
        ' Maps a message number to its English text with a plain Select Case. The numbers are
        ' sparse (1–7, 36–37, 89–91, 103, 118, then 127 onward with gaps), so only the listed
        ' numbers produce text. For example, 4 gives "This folder contains no image files.", while
        ' 6, 0 or a negative number match no Case and reach the Return "" at the end of the
        ' function.
        Select Case No
            Case 1 : Return "The file could not be found."
            ' Messages that span lines join their parts with vbCrLf_str. This string is used in
            ' the same way in every message here except 165, 190 and 191, which use
            ' Environment.NewLine instead.
            Case 2 : Return "Failed to write the file." & vbCrLf_str & "It may be a file that can't be overwritten, or a place that can't be written to."
            ' Each doubled quote ("") inside a VB string literal becomes one literal quote
            ' character. The user therefore sees the caption option's name inside quotes, as in
            ' "Positive film".
            Case 3 : Return "With the xlsx (Excel) output format," & vbCrLf_str & "the caption position ""Positive film"" can't be used." & vbCrLf_str & "Change the caption position to ""Inside the thumbnail""?"
            Case 4 : Return "This folder contains no image files."
            Case 5 : Return "An error occurred while setting the font." & vbCrLf_str & "The font may not be usable by this software."
            Case 7 : Return "The search was cancelled."
            ' The leading ◇, ■, □ and ※ marks belong to the returned text itself. They come back
            ' to the caller with the rest of the string.
            Case 36 : Return "◇Output image size"
            Case 37 : Return "■Thumbnails (across x down)"
            Case 89 : Return "Horizontal (→)"
            Case 90 : Return "Vertical (↓)"
            Case 91 : Return "■Direction of the thumbnails"
            Case 103 : Return "Prefix"
            Case 118 : Return "※You can also start by dragging and dropping image files, folders or URLs onto this window."
            Case 127 : Return "Select the folder to make the image list from."
            ' Application.ProductName is read each time this Case runs, so the returned text
            ' always carries the running product's name.
            Case 128 : Return Application.ProductName & " Converting to PDF...."
            Case 129 : Return "Select the folder whose images are converted to PDF."
            Case 130 : Return "Select the images to convert to PDF"
            ' Some messages are fragments rather than whole sentences. For example, 28, 30, 44 and
            ' 45 start in lowercase mid-sentence, and 31 ends with "Number:". Their wording only
            ' reads correctly when other text is placed before or after them.
            Case 131 : Return "contains no image files that can be processed."
            Case 132 : Return "There were no files that can be processed."
            Case 133 : Return "images were converted." & vbCrLf_str & "Open the created file?"
            Case 134 : Return "The processing went wrong. Number:"
            Case 135 : Return "The output folder does not exist." & vbCrLf_str & "Reset the output folder to the desktop?"
            Case 136 : Return "The thumbnail size may exceed the output image size." & vbCrLf_str & vbCrLf_str & "Please check the output settings again."
            Case 137 : Return "The frame size may exceed the thumbnail size." & vbCrLf_str & vbCrLf_str & "Please check the thumbnail settings again."
            Case 138 : Return "Start making the image list?"
            Case 139 : Return "■Images to process"
            Case 140 : Return "■Pages"
            Case 141 : Return "Confirm start"
            Case 142 : Return "An error occurred while making the thumbnail list image."
            Case 143 : Return "A file of this name already exists in the output folder. Overwrite it?"
            Case 144 : Return "□No: save it under another name."
            Case 145 : Return "□Cancel: stop the processing."
            Case 146 : Return "Confirm overwrite"
            Case 147 : Return "is too long." & vbCrLf_str & "Please use 30 characters or fewer."
            Case 148 : Return "contains a character that can't be used in a prefix."
            Case 162 : Return "Clear the current list?"
            Case 163 : Return "Delete the selected items?"
            Case 164 : Return "Cancel the file search?"
            ' Every message longer than one line uses a CR LF break of some kind. Here it comes
            ' from Environment.NewLine, not from vbCrLf_str.
            Case 165 : Return "The image list wizard will close." & Environment.NewLine & "Are you sure?"
            Case 169 : Return "Click the buttons to choose the images for the list."
            Case 173 : Return "Preview"
            Case 175 : Return "◇Title settings"
            Case 178 : Return "Cancel the processing?"
            Case 179 : Return "Processed images"
            Case 180 : Return "Processed pages"
            Case 181 : Return "The processing was stopped, or the images could not be obtained."
            Case 182 : Return "Unfortunately, every file processed this time was broken, password-protected or otherwise unreadable," & vbCrLf_str & "so no file was output."
            Case 183 : Return "The processing has finished." & vbCrLf_str & "Open the output file?"
            Case 184 : Return "The processing has finished." & vbCrLf_str & "Open the output folder?"
            Case 185 : Return "The folder to open was not found."
            Case 186 : Return "Failed to change the prefix."
            Case 188 : Return "Calculation error"
            Case 189 : Return "※Please don't open Excel while processing."
            Case 190 : Return "There are too many thumbnails: they exceed the columns or rows that Excel can handle." & Environment.NewLine & Environment.NewLine & "Please reduce the number of thumbnails."
            Case 191 : Return "The thumbnail height exceeds 530 pixels, the largest a cell can take." & Environment.NewLine & Environment.NewLine & "Correct it to 530 pixels and go on?"
            Case 192 : Return "Before this processing, please close Excel to avoid conflicts."
            Case 193 : Return "This needs Excel 2010 or later to be installed."
            Case 194 : Return "Load failed"
            Case 195 : Return "Delete the file whose processing was stopped?"
            Case 196 : Return "Enter the characters used as the prefix of the image file names."
            Case 197 : Return "Select the output folder."
        End Select
        ' This is the result for any number without a Case. An unknown number therefore gives an
        ' empty string, never Nothing and never an exception.
        Return ""
    End Function

    'フォームとそのコントロールのフォントを変更する（空の場合は変更しない）
    Public Sub Font_Change_Sub(frm As Form, fontName As String)
        ' A VB string compared with = treats Nothing as equal to "". So both an empty name and a
        ' Nothing name leave the fonts of the form and all its controls unchanged.
        If fontName = "" Then Exit Sub
        ' Only the family name changes. The new Font copies the form's current size and style, so
        ' a 9pt bold form font becomes a 9pt bold font of the new family.
        frm.Font = New Font(fontName, frm.Font.Size, frm.Font.Style)
        ' After the form itself, every control under it is updated through the recursive helper.
        Font_Change_Controls(frm.Controls, fontName)
    End Sub

    ''' <summary>
    ''' Walks a control tree depth-first and gives each control a new Font with the given family
    ''' name. The control's own size and style are kept.
    ''' </summary>
    Private Sub Font_Change_Controls(ctrls As Control.ControlCollection, fontName As String)
        ' Each control is handled individually, so a control that has its own size, such as a 12pt
        ' caption label, keeps that size after the change.
        For Each c As Control In ctrls
            ' Assigning Font sets it explicitly on this control. From then on the control no
            ' longer takes its font from its parent.
            c.Font = New Font(fontName, c.Font.Size, c.Font.Style)
            ' The recursion is needed because Controls only holds direct children. Controls inside
            ' a GroupBox or a TabPage inside a TabControl are reached through this call. A control
            ' with no children ends the recursion with an empty loop.
            Font_Change_Controls(c.Controls, fontName)
        Next
    End Sub

    'メニューとステータスバーの項目 ( フォームのメンバーを名前で探す )
    Private Sub ToolStrip_Item_Text_Set(frm As Form, Name As String, Text As String)
        ' Menu and status bar items are ToolStripItems, not Controls, so Controls.Find cannot
        ' reach them. Instead the item is looked up on the form by member name, through
        ' reflection. Only instance properties are searched, public or not.
        Dim pi = frm.GetType.GetProperty(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        ' A name that matches no property on the form ends the lookup silently. A table line for a
        ' control that does not exist on this form therefore changes nothing.
        If pi Is Nothing Then Exit Sub
        ' TryCast gives Nothing when the property holds something other than a ToolStripItem. In
        ' that case the text is not set, rather than an exception being thrown.
        Dim Item = TryCast(pi.GetValue(frm), ToolStripItem)
        If Item IsNot Nothing Then Item.Text = Text
    End Sub

    'フォームの表示を英語にする（コントロール名で探す）
    ' 各行は「名前=英語」、名前が「Me」はフォームのタイトル ( {ProductName} {Version} は置き換える )、
    ' 「名前.ToolTip」はツールチップ。\n は改行。
    Public Sub Text_English_Change(frm As Form)
        ' Holds the "name=text" table for this form. If the form's Name matches no Case, Table
        ' stays empty, the loop below has nothing to process, and the form is left untouched.
        Dim Table As String = ""
        ' Selects the table by an exact match on the form's Name property, not on its type. A form
        ' whose Name differs from these six strings gets no English text.
        Select Case frm.Name
            ' Form1 and frmWizard share a set of controls with the same meaning. For these two
            ' forms the common table is placed first and the form's own table after it. Lines are
            ' applied in order, so if both tables held the same name, the form's own text would be
            ' set last and win.
            Case "Form1" : Table = Common_English_Text & Form1_English_Text
            Case "frmWizard" : Table = Common_English_Text & frmWizard_English_Text
            ' These four forms do not use the common table. Only the controls listed in their own
            ' tables are changed.
            Case "frmPreview" : Table = frmPreview_English_Text
            Case "frmProgress" : Table = frmProgress_English_Text
            Case "frmInputBox" : Table = frmInputBox_English_Text
            Case "frmImg_collage" : Table = frmImg_collage_English_Text
        End Select

        ' Tooltips are set through the form's ToolTip1 component, if it has one. tip stays Nothing
        ' if it does not.
        Dim tip As ToolTip = Nothing
        ' Looks for an instance field named ToolTip1, public or not.
        Dim fi = frm.GetType.GetField("ToolTip1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        ' If no such field exists, or it holds something other than a ToolTip, tip remains
        ' Nothing. Every ".ToolTip" line in the table is then skipped, while the other lines are
        ' still applied.
        If fi IsNot Nothing Then tip = TryCast(fi.GetValue(frm), ToolTip)

        ' Splitting on both CR and LF handles either line ending inside the multi-line literals.
        ' RemoveEmptyEntries drops the empty pieces between CR and LF, as well as the blank first
        ' and last lines each table has next to its quotes.
        For Each Line As String In Table.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Only the first "=" separates the name from the text. Any later "=" stays in the
            ' text.
            Dim p As Integer = Line.IndexOf("=")
            ' p = -1 (a line with no "=") and p = 0 (a line starting with "=", so the name would
            ' be empty) are both skipped.
            If p <= 0 Then Continue For
            ' Only the name is trimmed. For "btnNext=Next > ", the name is "btnNext".
            Dim Name As String = Line.Substring(0, p).Trim
            ' The text is not trimmed, so "btnNext=Next > " keeps its trailing space. VB strings
            ' have no escape sequences, so "\n" in the tables is literally a backslash followed by
            ' n. Here it is turned into a real line break, which is how one table line produces a
            ' multi-line label or tooltip.
            Dim Text As String = Line.Substring(p + 1).Replace("\n", vbCrLf_str)

            ' The reserved name "Me" stands for the form itself, so its text becomes the title
            ' bar.
            If Name = "Me" Then
                frm.Text = Text.Replace("{ProductName}", Application.ProductName).Replace("{Version}", My.Application.Info.Version.ToString)
            ElseIf Name.EndsWith(".ToolTip") Then
                ' Removes the 8-character suffix ".ToolTip" to get the control name. For example,
                ' "Button3.ToolTip" (15 characters) gives Substring(0, 7), which is "Button3".
                ' Passing True to Find also searches nested containers such as tab pages and group
                ' boxes.
                Dim Found = frm.Controls.Find(Name.Substring(0, Name.Length - 8), True)
                ' A tooltip is only set when the form has a ToolTip1 and a control with that name
                ' exists; otherwise the line is dropped. Tooltips can only be attached to
                ' Controls, so a name that belongs to a menu item gets none. If several controls
                ' share the name, only the first one found receives the tooltip.
                If tip IsNot Nothing AndAlso Found.Length > 0 Then tip.SetToolTip(Found(0), Text)
            Else
                ' Looks for a control with this Name anywhere in the form's control tree, not only
                ' among its direct children.
                Dim Found = frm.Controls.Find(Name, True)
                If Found.Length > 0 Then
                    ' Only the first match is changed, even if Find returns more than one control.
                    Found(0).Text = Text
                Else
                    ' When no Control has the name, the line is tried as a ToolStripItem member of
                    ' the form. This is how entries such as FileToolStripMenuItem and
                    ' ToolStripStatusLabel1 get their text. A name that matches neither a control
                    ' nor such a member is ignored.
                    ToolStrip_Item_Text_Set(frm, Name, Text)
                End If
            End If
        Next
    End Sub

    '両方のフォーム ( Form1 と frmWizard ) で同じ意味のコントロール
    Private Const Common_English_Text As String = "
TabPage1=Thumbnail settings
GroupBox9=◇Caption position inside the frame
optstr_Waku_Position1=Left
optstr_Waku_Position0=Center
optstr_Waku_Position2=Right
GroupBox1=◇Caption of each thumbnail
optthumbnail_Info_Flg2=Full file name
optthumbnail_Info_Flg3=File name only
optthumbnail_Info_Flg1=Serial number
optthumbnail_Info_Flg0=None
GroupBox5=◇Caption position
rdowaku_info_str_Flg2=Below the frame
rdowaku_info_str_Flg1=Above the frame
rdowaku_info_str_Flg3=Positive film
rdowaku_info_str_Flg0=Inside the thumbnail
GroupBox7=◇Caption position inside the thumbnail
optstr_Inner_Position6=Right middle
optstr_Inner_Position3=Bottom right
optstr_Inner_Position2=Top right
optstr_Inner_Position1=Bottom left
optstr_Inner_Position0=Top left
optstr_Inner_Position8=Center
optstr_Inner_Position7=Bottom middle
optstr_Inner_Position5=Left middle
optstr_Inner_Position4=Top middle
chkthumbnail_Grayscale=Make the thumbnails grayscale.
chkOutput_Image_90Rotate_Flg=Rotate the list image by 270 degrees
chkExifOrientation_Flg=Rotate the images by their EXIF information
chkOutput_Tatenaga_Rotate_Flg=Lay portrait images on their side
GroupBox8=◇How the image fits the thumbnail
GroupBox3=◇Order of the thumbnails
optOutput_Sort_Flg6=By access time
optOutput_Sort_Flg5=By modified time
optOutput_Sort_Flg4=By creation time
optOutput_Sort_Flg3=Numeric
optOutput_Sort_Flg2=Descending
optOutput_Sort_Flg1=Ascending
optOutput_Sort_Flg0=None
GroupBox12=◇Direction of the thumbnails
optTategaki_Rotate_Flg0=Horizontal (→)
optTategaki_Rotate_Flg1=Vertical (↓)
chkCreate_subdir_and_save_flg=Make a subfolder for each run and save there
GroupBox10=◇xlsx (Excel): how the frames are drawn
optExcel_Shape_Waku_Flg1=Picture outline
optExcel_Shape_Waku_Flg0=Cell borders (3px at most)
GroupBox2=◇Output image format
GroupBox4=◇When a file of the same name exists
optOutput_Overwrite_Save_Flg2=Always save under another name
optOutput_Overwrite_Save_Flg1=Always overwrite
optOutput_Overwrite_Save_Flg0=Ask each time
chkShitaziToka=Transparent background (png and WebP only)
chkBikouRan_Flg=Add a remarks column right of each thumbnail
optTitle_Draw_Page2=With the page number and page count
chkTitle_Draw_Flg=Put a title on the image list
btnFolder_search_Stop_Flg=Stop search
Button5.ToolTip=Sets the colour of the frame around each thumbnail.
Label15.ToolTip=Sets the colour of the frame around each thumbnail.
optthumbnail_Info_Flg2.ToolTip=Writes the file name and extension of each image.
optthumbnail_Info_Flg3.ToolTip=Writes only the file name of each image.
optthumbnail_Info_Flg1.ToolTip=Numbers the thumbnails from 1.
chkOutput_Tatenaga_Rotate_Flg.ToolTip=Portrait images are turned 90 degrees to the right.
rdothumbnail_Zomm_Flg2.ToolTip=Trims the image to the centre of the frame.
rdothumbnail_Zomm_Flg1.ToolTip=Stretches the image to the frame, ignoring its aspect ratio.
rdothumbnail_Zomm_Flg0.ToolTip=Fits the image inside the frame, keeping its aspect ratio.
rdowaku_info_str_Flg2.ToolTip=Makes room below the frame for the caption.
rdowaku_info_str_Flg1.ToolTip=Makes room above the frame for the caption.
rdowaku_info_str_Flg0.ToolTip=Writes the caption over the thumbnail.
rdowaku_info_str_Flg3.ToolTip=Decorates the thumbnail list like positive film.\nThe caption is drawn at 0.4 times the font size.\nThe film band takes its height from the upper limit of the caption area (%).
GroupBox3.ToolTip=Lays the images out in the chosen order of name or state.
optTategaki_Rotate_Flg0.ToolTip=Lays the thumbnails out in the direction of horizontal writing.
optTategaki_Rotate_Flg1.ToolTip=Lays the thumbnails out in the direction of vertical writing.
optExcel_Shape_Waku_Flg1.ToolTip=The picture shapes get an outline.\nAny line width can be set, and the picture has the size of the cell,\nso it follows the cell when the cell is resized.
optExcel_Shape_Waku_Flg0.ToolTip=The pictures get no outline; cell borders separate them.\nCell borders are 3 pixels at most and lie behind the pictures,\nso each picture is placed a little smaller than its cell\nand does not follow the cell when the cell is resized.
GroupBox2.ToolTip=Sets the format of the output image.
optOutput_Image_Format4.ToolTip=Makes a PDF file.\nSome programs may treat the PDF made here as a broken file.
optOutput_Image_Format5.ToolTip=Makes an Excel worksheet.\nA title, if any, goes into the centre header.\n◎Needs Excel 2010 or later.
NumPDF_Output_Version_Flg.ToolTip=Sets the version written into the PDF.\nThe smaller the number, the older the PDF version.\nSet it to what your programs can read.
trkJpg_Quality_Flg.ToolTip=Sets the quality of the jpg/pdf/xlsx images.\nThe smaller the number, the rougher and lighter the file.
txtOutput_Path.ToolTip=The folder where the output images are saved.
numBikouRan_Bold.ToolTip=Sets the width of the remarks column's lines.
numBikouRan_width.ToolTip=Sets the width of the remarks column.
numBikouRan_Rows.ToolTip=Sets the number of rows of the remarks column. Its height follows from them.
chkBikouRan_Flg.ToolTip=Inserts a blank remarks column beside each thumbnail.\nFewer thumbnails then fit on one list image.
optTitle_Draw_Page2.ToolTip=Writes the page number and the page count as x/n after the title.
optTitle_Draw_Page1.ToolTip=Writes the page number after the title.
optTitle_Draw_Page0.ToolTip=Writes the title text only.
txtTitle_Draw_Text.ToolTip=The title written above the image list, 255 characters at most.\nA long or large title runs off the image.
btnTitle_Draw_Font.ToolTip=Sets the font of the title written above the image list.
btnTitle_Draw_Color.ToolTip=Sets the colour of the title written above the image list.
chkTitle_Draw_Flg.ToolTip=Puts a title above the image list.\nFewer thumbnails then fit on one list image.
chkOutput_Image_90Rotate_Flg.ToolTip=Turns the finished list image 270 degrees to the right.\nWith ""Lay portrait images on their side"" it makes a portrait list image.
chkExifOrientation_Flg.ToolTip=Turns each thumbnail as its EXIF information says.\nIf photos from a smartphone come out turned wrong, try this setting on and off.
chkShitaziToka.ToolTip=Makes the background of the output image transparent.
btnPreview2.ToolTip=Makes the first page from a sample image with the current settings and shows it.\n\n※The preview takes some time.
"

    ''' <summary>
    ''' Form1's own lines, applied after the common table. Its "Me" line contains no placeholders,
    ''' so the title is the fixed text. The ...ToolStripMenuItem and ToolStripStatusLabel entries
    ''' are not Controls, so they are set through the member lookup path rather than Controls.Find.
    ''' The "Label13" line repeats the text of message 118.
    ''' </summary>
    Private Const Form1_English_Text As String = "
Me=Create image of image list
Label1=◇Thumbnail size
TabPage6=Size and frame
Label33=Left
Label32=Right
Label30=Top
Label8=Bottom
Label2=◇Margins outside the frame
Label5=◇Frame width
Label27=◇Space between thumbnails
Label14=◇Frame colour
Label6=×   Height
Label4=×   Height
Label3=Width
Label16=◇Thumbnails in one output image
Label9=◇Largest size of the output image
Label7=Width
TabPage7=Caption
Label20=Font
Label18=◇Caption font
Label34=Outline colour
Label35=Outline width
Label21=Colour
TabPage8=Image
chkBlankImage_Flg=Insert a blank when an image can't be read.
GroupBox6=◇Thumbnail quality
optSmoothingMode_Flg2=Fast
optSmoothingMode_Flg0=Standard
optSmoothingMode_Flg1=High quality, slow
TabPage9=Layout
Label22=◇Upper limit of the caption area (%):
TabPage2=Output settings
TabPage10=Format
Label11=◇jpg/pdf/xlsx quality:
Label17=◇Output PDF version:
TabPage11=File name
Label36=The prefix may hold these placeholders:\n$f : folder name of the dropped or chosen images\n$F : name of the output folder\n$g : file name of the first image\n$d : date (long)   $D : date (short)\n$t : time (hours, minutes, seconds)   $T : time (hh-mm-ss)\n$r : random characters
Button3=← Change
Label12=◇Prefix of the output file names
TabPage3=Background etc.
Label26=◇Background colour of the list image
chkDirect_bmp_output=Write bmp output directly as binary
Label10=◇Output folder
TabPage4=Extras
chkMsgbox_Show_Flg=Confirm the start and tell the end
GroupBox11=◇Remarks column
Label31=Line width
Label29=Width
Label28=×　Rows
GroupBox13=Presets
Button12=Photo report form
btnInitialSetting=Initial setting
btnA4=A4 size ratio
grpTitle_Draw_Flg=◇Title settings
optTitle_Draw_Page0=No page number
optTitle_Draw_Page1=Page number only
Label25=Title
Label23=Colour
Label24=Font
Button6=Detailed thumbnail preview
Button1=Choose files and create
Label13=※You can also start by dragging and dropping image files, folders or URLs onto this window.
Button4=Create from a folder
FileToolStripMenuItem=File
UseWizardToolStripMenuItem=Create with the wizard
SelectFilesToolStripMenuItem=Choose files and create
SelectFolderToolStripMenuItem=Choose the images of a folder and create
UseListStripMenuItem=List up first and create
SaveSettingsToolStripMenuItem=Save the current settings
LoadSettingsToolStripMenuItem=Load saved settings
ExitToolStripMenuItem=Exit
EditToolStripMenuItem=Basic settings
SetSizesToolStripMenuItem=Quick size settings
A4ToolStripMenuItem=A4 size ratio
B5ToolStripMenuItem=B5 size ratio
InitialSettingToolStripMenuItem=Initial setting
ContactSheetToolStripMenuItem=Contact sheet (35)
PhotoReportFormToolStripMenuItem=Photo report form
FourFrameCartoonFormToolStripMenuItem=Four-frame comic
Column1ToolStripMenuItem=Four-frame comic, 1 column
Column2ToolStripMenuItem=Four-frame comic, 2 columns
HelpToolStripMenuItem=Help
InstructionsToolStripMenuItem=Instructions
ExtraToolStripMenuItem=Extras
ToPDFToolStripMenuItem=Convert several images to PDF as they are
FolderToPDFToolStripMenuItem=Convert the images of a folder to PDF as they are
CollageToolStripMenuItem=Simple collage
Button8=Create from a list
btnPreview2=Layout preview
Button9=Use the creation wizard
grpAdvancedSetting=Detailed settings
grpCreationWizard=Quick creation
Button10=Close
ToolStripStatusLabel4=Output size
ToolStripStatusLabel1=Thumbnails
ToolStripStatusLabel2=Extension
ToolStripStatusLabel5=State
GroupBox14=Start buttons
Button11=Create from a URL
numWidth.ToolTip=Width of one thumbnail (pixels)
numHeight.ToolTip=Height of one thumbnail (pixels)
numBorder.ToolTip=Width (pixels) of the frame around each thumbnail.\n0 means no frame.
Label14.ToolTip=Sets the colour of the frame around each thumbnail.
lblOutputImage_Count.ToolTip=The number of thumbnails in one output image,\nfrom the thumbnail size and the output size.\nMore images than this make several output images.
Label16.ToolTip=The number of thumbnails in one output image,\nfrom the thumbnail size and the output size.\nMore images than this make several output images.
Label9.ToolTip=※When the output size is not a multiple of the thumbnail size,\nit becomes a multiple of the thumbnail size.
numOutput_width.ToolTip=Largest width of the output image (pixels)
numOutput_height.ToolTip=Largest height of the output image (pixels)
btnsnap_Date_Caption_Color.ToolTip=Sets the colour of the captions.\nChoose a colour that reads well on the thumbnails.
Button7.ToolTip=Sets the font of the captions.\nChoose a font that reads well on the thumbnails.
optSmoothingMode_Flg2.ToolTip=Makes low-quality thumbnails fast.\nOn some computers or images ""Standard"" may be faster.\n(nearest neighbour, embedded thumbnails, no checks)
optSmoothingMode_Flg0.ToolTip=Makes rough thumbnails; black dots may show.\n(nearest neighbour)
optSmoothingMode_Flg1.ToolTip=Makes high-quality thumbnails, slowly.\n(high-quality bicubic)
numFont_Height_Max_Rate.ToolTip=The caption font may grow up to this share of the height;\na larger caption runs over.\nIt also sets the height of the ""Positive film"" band.
Label22.ToolTip=The caption font may grow up to this share of the height;\na larger caption runs over.\nIt also sets the height of the ""Positive film"" band.
GroupBox12.ToolTip=Sets the direction in which the thumbnails are laid out.
Button2.ToolTip=Sets the folder where the output images are saved.
GroupBox10.ToolTip=Sets how the thumbnail frames are drawn on the Excel sheet.
Label11.ToolTip=Sets the quality of the jpg/pdf/xlsx images.\nThe smaller the number, the rougher and lighter the file.
Label17.ToolTip=Sets the version written into the PDF.\nThe smaller the number, the older the PDF version.
GroupBox4.ToolTip=Sets what to do when a file of the same name exists.
optOutput_Overwrite_Save_Flg2.ToolTip=Without asking, saves under another name with a serial number at the end.
optOutput_Overwrite_Save_Flg1.ToolTip=Without asking, overwrites the existing file.\nIts data are lost.
optOutput_Overwrite_Save_Flg0.ToolTip=Asks each time whether to overwrite or save under another name.
Button3.ToolTip=Sets the prefix of the output file names.\nWith ""list_img"" the files are named\n""list_img[000].jpg"", ""list_img[001].jpg"" and so on.
txtSaveFileCName.ToolTip=The prefix of the output file names.\nWith ""list_img"" the files are named\n""list_img[000].jpg"", ""list_img[001].jpg"" and so on.
Label12.ToolTip=The prefix of the output file names.\nWith ""list_img"" the files are named\n""list_img[000].jpg"", ""list_img[001].jpg"" and so on.
btnOutput_Background_Color.ToolTip=Sets the background colour of the list image.
Label10.ToolTip=The folder where the output images are saved.
chkMsgbox_Show_Flg.ToolTip=Shows a message box at the start and the end.\nError messages are shown either way.
Label25.ToolTip=The title written above the image list, 255 characters at most.\nA long or large title runs off the image.
Label23.ToolTip=Sets the colour of the title written above the image list.
Label24.ToolTip=Sets the font of the title written above the image list.
Button6.ToolTip=Shows a thumbnail with the current settings.
Button1.ToolTip=Chooses several image files for the thumbnail list.
Button4.ToolTip=Chooses a folder whose images all go into the thumbnail list.
Button8.ToolTip=Lists the image files up first, then makes the thumbnail list.
"

    ''' <summary>
    ''' The wizard's own lines, applied after the common table. The title uses both {ProductName}
    ''' and {Version}. "Next &gt; " keeps its trailing space, because only names are trimmed.
    ''' "btnPreview3=Layout preview\nof the chosen setting" becomes a two-line button caption.
    ''' </summary>
    Private Const frmWizard_English_Text As String = "
Me={ProductName} {Version} / Image list wizard
tabNo1=Files
Label7=◆Choose the image files for the list.
Button1=Choose files
Button2=Choose a folder
Button4=Clear the list
Button6=Delete selected
Label5=■You can also drag and drop files and folders here.
tabNo2=Basic settings
btnPreview3=Layout preview\nof the chosen setting
RadioButton7=Four-frame comic, 2 columns
RadioButton6=Four-frame comic, 1 column
RadioButton5=Photo report form
RadioButton4=Contact sheet (35)
RadioButton8=Current settings
RadioButton3=Initial setting
RadioButton2=B5 size ratio
RadioButton1=A4 size ratio
Label4=◆Choose the rough basic settings of the thumbnails
tabNo3=Size
Label44=Left
Label45=Right
Label46=Top
Label47=Bottom
Label48=◇Margins outside the frame
Label12=◇Size of one thumbnail
Label8=Height
Label13=Across
Label9=Width
Label20=pcs
Label21=◇Output image size
Label18=Down
Label27=◇Space between thumbnails
Label17=◇Thumbnails
Label19=pcs
TabPage2=Frame and background
Label11=◇Frame width
Label14=◇Frame colour
Label22=◇Background colour of the list image
TabPage4=Remarks column
Label31=◇Line width
Label29=◇Column width
Label28=◇Rows
Label30=rows
btnPreview2=Current quick preview
tabNo4=Caption and layout
TabPage5=Caption
Label53=Outline width
Label25=◇Caption font
Button3=Outline colour
Button10=Text colour
Button9=Font
TabPage6=Layout
TabPage3=Title
GroupBox6=◇Page numbers
optTitle_Draw_Page0=Title text only
optTitle_Draw_Page1=With the page number
Label41=◇Title colour
Label40=◇Title
Label42=◇Title font
tabNo5=Output
TabPage7=File
Label54=The prefix may hold these placeholders:\n$f : folder name of the dropped or chosen images   $F : name of the output folder\n$g : file name of the first image\n$d : date (long)   $D : date (short)   $t : time   $T : time (hh-mm-ss)\n$r : random characters
Label37=◇Output folder
Label36=◇Prefix of the output file names
TabPage8=Format
Label39=◇jpg/pdf/xlsx quality:
Label38=◇Output PDF version:
TabPage9=Rotation
btnNext=Next > 
Label1=Image list wizard
btnPreview=Detailed preview
btnBack=Close
btnCancel=Cancel
Button1.ToolTip=Chooses image files for the list one by one.
Button2.ToolTip=Chooses a folder and adds all its images to the list.
Button4.ToolTip=Clears the whole list.
Button8.ToolTip=Moves the selected item up.
Button6.ToolTip=Deletes the selected items.
Button7.ToolTip=Moves the selected item down.
ListBox1.ToolTip=Drag and drop the image files for the list here.
btnPreview3.ToolTip=Previews the chosen basic setting with a sample image.\n\n※The preview takes some time.
RadioButton7.ToolTip=A two-column four-frame comic: frame 2, black frame, white background,\nvertical order, space 15.
RadioButton6.ToolTip=A one-column four-frame comic: frame 2, black frame, white background,\nvertical order, space 15.
RadioButton5.ToolTip=A photo report form: frame 3, black frame, white background,\nvertical order, remarks column on the right.
RadioButton4.ToolTip=Like a contact sheet (35): 24-point black captions below the frame,\nframe 18, white frame, white background.
RadioButton8.ToolTip=Keeps the settings this software has now.
RadioButton3.ToolTip=The initial image sizes: 12-point orange captions, frame 3,\nblack frame, white background.
RadioButton2.ToolTip=Image sizes in the ratio of B5 paper.
RadioButton1.ToolTip=Image sizes in the ratio of A4 paper.
numthumbnail_Blank_Space.ToolTip=Width (pixels) of the space right of and below each thumbnail.\n0 means no space.
numWidth.ToolTip=Sets the width of one thumbnail (pixels)
numHeight.ToolTip=Sets the height of one thumbnail (pixels)
Label21.ToolTip=Up to 4500 x 4500.
numOutput_yoko.ToolTip=Sets the number of thumbnails across
numOutput_tate.ToolTip=Sets the number of thumbnails down
numBorder.ToolTip=Width (pixels) of the frame around each thumbnail.\n0 means no frame.
btnOutput_Background_Color.ToolTip=Sets the background colour of the output image.
Label23.ToolTip=Sets the background colour of the output image.
chkShitaziToka.ToolTip=With png output, makes the background of the output image transparent.
GroupBox9.ToolTip=Where the caption goes with ""Above the frame"", ""Below the frame"" or ""Positive film"".
GroupBox7.ToolTip=Where the caption goes with ""Inside the thumbnail"".
optthumbnail_Info_Flg0.ToolTip=Adds nothing.
Button10.ToolTip=Sets the colour of the captions.\nChoose a colour that reads well on the thumbnails.
Button9.ToolTip=Sets the font of the captions.\nChoose a font that reads well on the thumbnails.
Label40.ToolTip=The title written above the image list, 255 characters at most.\nWith xlsx (Excel) output it goes into the centre header.
txtSaveFileCName.ToolTip=The prefix of the output file names.\nWith ""list_img"" the files are named ""list_img[000].jpg"", ""list_img[001].jpg"" and so on.\nDouble-click to change it.
Button12.ToolTip=Sets the folder where the output images are saved.
Button13.ToolTip=Changes the prefix of the output file names.
btnNext.ToolTip=Goes on to the next step
btnPreview.ToolTip=Makes the first page from the chosen images with the current settings and shows it.\n\n※The preview takes some time.
btnBack.ToolTip=Goes back to the previous step
btnCancel.ToolTip=Closes the image list wizard.
"

    ''' <summary>
    ''' The preview form's lines. FileToolStripMenuItem and ExitToolStripMenuItem are not Controls,
    ''' so both go through the member lookup path.
    ''' </summary>
    Private Const frmPreview_English_Text As String = "
FileToolStripMenuItem=File
ExitToolStripMenuItem=Close the preview
"

    ''' <summary>
    ''' The progress form's title uses only {ProductName}. The {Version} replacement finds nothing
    ''' and leaves the text as it is.
    ''' </summary>
    Private Const frmProgress_English_Text As String = "
Me={ProductName} Progress
Button1=Stop
"

    ''' <summary>
    ''' For the input box, only Button2 is given English text by this routine. Nothing else on that
    ''' form is changed here.
    ''' </summary>
    Private Const frmInputBox_English_Text As String = "
Button2=Cancel
"

    ''' <summary>
    ''' The collage form's lines. This table is used on its own, without the common table.
    ''' </summary>
    Private Const frmImg_collage_English_Text As String = "
Me={ProductName} Simple collage
Label1=◇Folders holding the images for the collage
Button1=Add a folder
Button2=Delete selected
Label2=◇Size of the collage image (px)
Label3=◇Size of one piece (px)
chkcollage_Syori_Type1_Flg=Make one collage image per folder
Button3=Start
Button4=Close
"

End Module
