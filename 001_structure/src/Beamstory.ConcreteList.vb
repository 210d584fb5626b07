' Draws a beam concrete-volume table into the CAD drawing through CadApi, builds a list of
' distinct values with their summed totals, and handles the menu commands that edit the DG1 grid.
' The drawing routine takes the DG1 rows that beam_plan reports as drawn. It matches their header
' and cells against _Data.BeamLine, and for each matched beam it draws one table row from
' _Data.Listofer_Beam. It adds up each row's volume and writes the sum in a final total cell.
' Sum_Li_beam_calc fills the shared Sum_Li_beam array and N_sum_Li_beam, and it reads
' Sum_Li_beam_help and N_sum_Li_beam_help, which must already be filled. The menu handlers add and
' remove rows and columns in DG1, the same grid the drawing routine reads, so grid edits change
' what gets listed.
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports System.Drawing.Printing
Imports devcomponents.dotnetbar2
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar
Partial Public Class Beamstory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the table downward from the anchor (X0, Y0): the title sits at Y0, the subtitle at Y0
    ''' - 12, and each table row is 10 units tall. Row k spans Y0 - 10 - 10k down to Y0 - 20 - 10k,
    ''' so with Y0 = 500 the header (k = 1) spans 480 to 470. The seven columns are 40, 40, 50, 30,
    ''' 30, 30 and 50 units wide, 270 in all.
    ''' </summary>
    Sub Listofer_beam_draw_concrete(X0 As Single, Y0 As Single)

        Dim R0, SizeBnumi_beam As Integer
        ' Assigning the combo text to an Integer converts it, so the text must be numeric or the
        ' conversion throws. R0 colours every text entity in the table; the lines keep the
        ' drawing's current colour.
        R0 = Comlisto8.Text

        Dim newstyleID, retCode, sizenumi_beam, ISB2, sizepan_beam, panel_beam, Y1 As Integer
        Dim X1 As Single
        Dim tedad_beam As Integer
        Dim ID1 As String
        Dim panel As Integer


        Dim panstory As String
        Dim HW As Int32
        Dim HL As Int32

        '
        'add new text style, in drawing database
        '
        Dim a As Integer


        ' Creates the text style and then makes it current, so every CadAddText2 call below uses
        ' it; the order matters because text takes the style that is current when it is created.
        newstyleID = CadApi.CadAddTStyle(Cad1.hDwg, "style_list", "italic.vcf")
        a = CadApi.CadSetCurTStyleByName(Cad1.hDwg, "style_list")
        a = CadApi.CadAddText2(Cad1.hDwg, "Concrete Volume(Beams)", X0, Y0, 0, 3, 9, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)
        a = CadApi.CadAddText2(Cad1.hDwg, "Easy Concrete Detaling (ECD)", X0, Y0 - 12, 0, 3, 6, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)
       
        ' sizenumi_beam is the index of the table row being drawn: 1 for the header, raised before
        ' each beam row and once more for the total row. X1 accumulates the volume column.
        sizenumi_beam = 1
        X1 = 0

        Dim pans As String

        '
        'Story
        '
        HL = X0
        HW = X0 + 40

        pans = "Story"
        ' Each cell is four separate lines (left, top, right, bottom), so neighbouring cells draw
        ' their shared edge twice. The label goes at the cell's horizontal centre plus 1 and 2
        ' units below its top edge, so with Y0 = 500 and k = 1 it lands at y = 478.
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

        '
        'Name
        '
        HL = X0 + 40
        HW = X0 + 80

        pans = "Name"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                         HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

        '
        'No. of beam
        '
        HL = X0 + 80
        HW = X0 + 130

        pans = "No. of beam"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)


        '
        'B (m)
        '
        HL = X0 + 130
        HW = X0 + 160

        pans = "B (m)"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                              HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)


        '
        'D(m) (m)
        '
        HL = X0 + 160
        HW = X0 + 190

        pans = "D (m)"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                              HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

        '
        'L (m)
        '
        HL = X0 + 190
        HW = X0 + 220

        pans = "L (m)"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                           HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                          HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

        '
        'Volume (m^3)
        '
        HL = X0 + 220
        HW = X0 + 270

        pans = "Total (m^3)"
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                        HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

        ' For the current grid row, dg_beam holds the matched beams: column 1 is the beam's index
        ' into the _Data arrays, and columns 2 and 3 copy its BeamLine texts. Only column 1 is
        ' read back. The matches from one grid row must fit in indices 1 to 2000.
        Dim dg_beam(2000, 10) As String
        Dim pancol As Integer
        Dim cbnumi As String
        Dim isb, colcheck As Integer
        pans = ""

        For irow As Integer = 0 To DG1.RowCount - 1
            Application.DoEvents()
            ' Only the lines drawn are listed.
            If Not beam_plan.dg1_row_drawn(irow) Then Continue For
            ' The row header is compared with BeamLine(isb, 2), and each non-empty cell from
            ' column 1 onward is compared with BeamLine(isb, 1). Both comparisons ignore case.
            ' Column 0 holds the row's own name and takes no part in matching.
            cbnumi = Convert.ToString(DG1.Rows(irow).HeaderCell.Value)

            ISB2 = 0
            For pancol = 1 To DG1.ColumnCount - 1
                If DG1.Rows(irow).Cells(pancol).Value <> Nothing Then
                    ' Every beam is scanned for every filled cell, so one cell can match several
                    ' beams and a beam named in two cells is listed twice. Matches are kept in
                    ' order of grid column, then beam index.
                    For isb = 1 To _Data.nBeam
                        If _Data.BeamLine(isb, 2).ToUpper = cbnumi.ToUpper And _
                           _Data.BeamLine(isb, 1).ToUpper = CStr(DG1.Rows(irow).Cells(pancol).Value).ToUpper Then
                            ISB2 = ISB2 + 1
                            ID1 = DG1.Rows(irow).Cells(0).Value
                            dg_beam(ISB2, 1) = isb
                            dg_beam(ISB2, 2) = _Data.BeamLine(isb, 1)
                            dg_beam(ISB2, 3) = _Data.BeamLine(isb, 2)
                        End If
                    Next
                End If
            Next

            ' ISB2 was reset for this grid row, so only this row's matches are drawn before
            ' dg_beam is reused for the next row.
            For T_panel As Integer = 1 To ISB2
                Application.DoEvents()

                'Panel
                panstory = ""
                panel_beam = dg_beam(T_panel, 1)
                sizenumi_beam = sizenumi_beam + 1
                HL = X0
                HW = X0 + 40

                ' Columns 1, 3 and 2 of Listofer_Beam fill the Story, Name and No. of beam cells,
                ' printed as stored text.
                pans = _Data.Listofer_Beam(panel_beam, 1)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Name
                '
                HL = X0 + 40
                HW = X0 + 80

                pans = _Data.Listofer_Beam(panel_beam, 3)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Number of beam
                '

                HL = X0 + 80
                HW = X0 + 130

                pans = _Data.Listofer_Beam(panel_beam, 2)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                  HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Width of beam
                '
                HL = X0 + 130
                HW = X0 + 160

                ' The width, depth and length come from columns 9, 10 and 8, divided by 100 and
                ' rounded to two places. For example, "30" gives 0.3. Val yields 0 for non-numeric
                ' text, so a bad value prints as 0. pans is a String, so the rounded number is
                ' stored as text.
                pans = Val(_Data.Listofer_Beam(panel_beam, 9)) / 100
                pans = Round(CDbl(pans), 2)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Depth of beam
                '
                HL = X0 + 160
                HW = X0 + 190

                pans = Val(_Data.Listofer_Beam(panel_beam, 10)) / 100
                pans = Round(CDbl(pans), 2)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                  HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Length of beam
                '

                HL = X0 + 190
                HW = X0 + 220

                pans = Val(_Data.Listofer_Beam(panel_beam, 8)) / 100
                pans = Round(CDbl(pans), 2)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                  HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                              HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)

                '
                'Volume of beam
                '
                HL = X0 + 220
                HW = X0 + 270

                ' The volume is the product of the three scaled values, rounded to three places.
                ' For example, 500, 30 and 50 give 5 × 0.3 × 0.5 = 0.75. The value is computed
                ' again from the raw columns rather than from the rounded cells drawn above.
                pans = (Val(_Data.Listofer_Beam(panel_beam, 8)) / 100) * _
                    (Val(_Data.Listofer_Beam(panel_beam, 9)) / 100) * _
                     (Val(_Data.Listofer_Beam(panel_beam, 10)) / 100)
                pans = Round(CDbl(pans), 3)

                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                                HL, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 10 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                               HW, Y0 - 20 - 10 * sizenumi_beam, 0)
                a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
                CadApi.CadEntityPutColor(a, R0)
                ' X1 adds the rounded volume read back from its text, so the total is the sum of
                ' the printed values. X1 is a Single, so large sums keep only about seven
                ' significant digits.
                X1 = X1 + CDbl(pans)

            Next T_panel
        Next irow


        '
        'total
        '

        sizenumi_beam = sizenumi_beam + 1
        HL = X0 + 220
        HW = X0 + 270
        pans = Round(X1, 3)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                        HL, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 10 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 10 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HW, Y0 - 10 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddLine(Cad1.hDwg, HL, Y0 - 20 - 10 * sizenumi_beam, 0, _
                       HW, Y0 - 20 - 10 * sizenumi_beam, 0)
        a = CadApi.CadAddText2(Cad1.hDwg, pans, HL + (HW - HL) / 2 + 1, Y0 - 2 - 10 - 10 * sizenumi_beam, 0, 7, 5, 0.8, 0, 0)
        CadApi.CadEntityPutColor(a, R0)

    End Sub

    ''' <summary>
    ''' Collects distinct non-zero values from columns 36, 12, 14 and 20 of Listofer_Beam into
    ''' Sum_Li_beam(·, 1), with N_sum_Li_beam as the count. It then fills columns 2 and 3 with sums
    ''' taken from Sum_Li_beam_help. The array itself is not cleared, only the count is reset to 0.
    ''' </summary>
    Private Sub Sum_Li_beam_calc()

        Dim i, isb As Integer
        Dim kl, total, total_help As Single

        N_sum_Li_beam = 0
        '
        'for find different number og beam
        '
        For i = 1 To _Data.nBeam
            Application.DoEvents()
            ' Each pass appends values not yet present. All four passes share one list, so a value
            ' found in both column 12 and column 20 appears once, at the position where it was
            ' first seen (column 36 values come first).
            kl = Val(_Data.Listofer_Beam(i, 36))
            If kl <> 0 Then
                For isb = 1 To 999
                    ' The search covers slots 1 to 999 whatever the current count, and empty slots
                    ' give Val = 0, which never equals the non-zero kl. Both sides are Single, so
                    ' the match is exact in single precision. On a match, GoTo jumps past the
                    ' append to the label before Next i. Example: values 12, 12 and 16 in column
                    ' 36 give entries 12 and 16 with N = 2.
                    If CSng(Val(Sum_Li_beam(isb, 1))) = kl Then GoTo line1 : Exit For
                Next
                N_sum_Li_beam = N_sum_Li_beam + 1
                Sum_Li_beam(N_sum_Li_beam, 1) = Kl
            End If
line1:

        Next i

        For i = 1 To _Data.nBeam
            Application.DoEvents()
            kl = Val(_Data.Listofer_Beam(i, 12))
            If kl <> 0 Then
                For isb = 1 To 999
                    If CSng(Val(Sum_Li_beam(isb, 1))) = kl Then GoTo line2 : Exit For
                Next
                N_sum_Li_beam = N_sum_Li_beam + 1
                Sum_Li_beam(N_sum_Li_beam, 1) = Kl
            End If
line2:
        Next i

        For i = 1 To _Data.nBeam
            Application.DoEvents()
            kl = Val(_Data.Listofer_Beam(i, 14))
            If kl <> 0 Then
                For isb = 1 To 999
                    If CSng(Val(Sum_Li_beam(isb, 1))) = kl Then GoTo line3 : Exit For
                Next
                N_sum_Li_beam = N_sum_Li_beam + 1
                Sum_Li_beam(N_sum_Li_beam, 1) = Kl
            End If
line3:
        Next i

        For i = 1 To _Data.nBeam
            Application.DoEvents()
            kl = Val(_Data.Listofer_Beam(i, 20))
            If kl <> 0 Then
                For isb = 1 To 999
                    If CSng(Val(Sum_Li_beam(isb, 1))) = kl Then GoTo line4 : Exit For
                Next
                N_sum_Li_beam = N_sum_Li_beam + 1
                Sum_Li_beam(N_sum_Li_beam, 1) = Kl
            End If
line4:
        Next i

        '
        'For calculation of total lengt od stirup
        '
        For j As Integer = 1 To N_sum_Li_beam
            Application.DoEvents()
            Kl = Sum_Li_beam(j, 1)
            total = 0 : total_help = 0
            For isb = 1 To N_sum_Li_beam_help
                If CSng(Val(Sum_Li_beam_help(isb, 1))) = Kl Then
                    total = total + Val(Sum_Li_beam_help(isb, 2))
                    total_help = total_help + Val(Sum_Li_beam_help(isb, 3))
                End If
            Next
            total = Round(total, 2)
            Sum_Li_beam(j, 2) = total
            Sum_Li_beam(j, 3) = total_help
        Next j

    End Sub

    ''' <summary>
    ''' Inserts a blank row just below the current cell's row and copies that row's header into it,
    ''' with the column 0 name plus "-2" (for example, "B1" becomes "B1-2"). Inserting below leaves
    ''' the current row's index unchanged, so RowIndex + 1 still points at the new row on the next
    ''' two lines.
    ''' </summary>
    Private Sub ToolStripMenuItemio_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemio.Click

        ' Any failure here, such as having no current cell or inserting beyond the grid's rows,
        ' jumps to the message below. The message appears only when Language is 0 or 1; other
        ' values close silently.
        On Error GoTo line1
             DG1.Rows.Insert(DG1.CurrentCell.RowIndex + 1, 1)
        DG1.Rows(DG1.CurrentCell.RowIndex + 1).HeaderCell.Value = DG1.Rows(DG1.CurrentCell.RowIndex).HeaderCell.Value()
        DG1.Rows(DG1.CurrentCell.RowIndex + 1).Cells(0).Value = DG1.Rows(DG1.CurrentCell.RowIndex).Cells(0).Value() & "-2"
       
        Exit Sub
line1:
        If Val(_Data.Language) = 0 Then
            MsgBox("The new Row can not create.")
        ElseIf Val(_Data.Language) = 1 Then
            MsgBox("ایجاد ردیف جدید امکان پذیر نمی باشد")

        End If

    End Sub

    ''' <summary>
    ''' Appends a column that cannot be sorted, 40 units wide, whose header is its own index. For
    ''' example, with 5 columns the new column gets index 5 and header "5". Beam cells start at
    ''' column 1, which is where the drawing routine starts reading them.
    ''' </summary>
    Private Sub ToolStripMenuItem4y_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4y.Click

        DG1.ColumnCount = DG1.ColumnCount + 1
        DG1.Columns(DG1.ColumnCount - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        DG1.Columns(DG1.ColumnCount - 1).Width = 40
        DG1.Columns(DG1.ColumnCount - 1).HeaderCell.Value = CStr(DG1.ColumnCount - 1)

    End Sub

    ''' <summary>
    ''' Drops the last column along with any names entered in it. The count cannot go below 0, so
    ''' with no columns left the assignment throws.
    ''' </summary>
    Private Sub kiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles kiToolStripMenuItem.Click

        DG1.ColumnCount = DG1.ColumnCount - 1

    End Sub

    ''' <summary>
    ''' Deletes only the first selected row. The last row is excluded, which keeps the grid's
    ''' new-row placeholder, when one is shown, from being passed to RemoveAt, which rejects it.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click

        If DG1.SelectedRows.Count > 0 AndAlso DG1.SelectedRows(0).Index <> (DG1.Rows.Count - 1) Then
            DG1.Rows.RemoveAt(DG1.SelectedRows(0).Index)
        End If

    End Sub

    Private Sub DG_story_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG_story.CellContentClick

    End Sub
End Class
