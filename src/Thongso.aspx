<%@ Page Language="VB" Debug="true" AutoEventWireup="false" CodeBehind="Thongso.aspx.vb" Inherits="RPMS.Thongso" %>

<!DOCTYPE html>
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>Thông số phòng</title>
    <link href="https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css" rel="stylesheet" />
</head>
<body>
    <form id="form1" runat="server">
        <div class="container mt-4">
            <nav aria-label="breadcrumb">
                <ol class="breadcrumb">
                    <li class="breadcrumb-item"><asp:LinkButton ID="LinkButton1" runat="server" Font-Underline="false">Trang chủ</asp:LinkButton></li>
                    <li class="breadcrumb-item active" aria-current="page">Thông số phòng</li>
                </ol>
            </nav>

        <asp:ListView ID="ListView1" runat="server"
            DataKeyNames="ID"
            GroupItemCount="3">
            <LayoutTemplate>
                    <div class="row row-cols-1 row-cols-md-3 g-4">
                        <asp:PlaceHolder runat="server" ID="groupPlaceholder"></asp:PlaceHolder>
                    </div>
                </LayoutTemplate>
            <GroupTemplate>
        <asp:PlaceHolder runat="server" ID="itemPlaceholder"></asp:PlaceHolder>
    </GroupTemplate>

            <ItemTemplate>
                   <div class="col">
        <div class="card h-100 border-primary">
           <div class="card-header bg-primary text-white fw-bold d-flex justify-content-between align-items-center position-relative" style="font-size: x-large;">
    <div class="w-100 text-center">Phòng <%#: Convert.ToString(Eval("Phong")) %></div>
    <div class="position-absolute end-0 top-50 translate-middle-y me-2">
        <asp:ImageButton ID="DeleteButton" runat="server" Height="30px" Width="40px" ImageUrl="~/Icon/clear.png"
                CssClass="btn btn-sm"
                CommandName="xoa"
                ToolTip="Xóa phòng"
                OnClientClick="return confirm('Bạn có chắc chắn muốn xóa không?');" />
    </div>
</div>
            <div class="card-body p-2">
                 <div class="row mb-2">
                    <div class="col-5 fw-semibold">ID:</div>
                    <div class="col-6"><%#: Convert.ToString(Eval("ID")) %></div>
                </div>
                <div class="row mb-2">
                    <div class="col-5 fw-semibold">Toà nhà:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("Toanha")) %></div>
                </div>
                <div class="row mb-2">
                    <div class="col-5 fw-semibold">Giá thuê:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("Giathue", "{0:N0}")) %> đồng</div>
                </div>
                <div class="row mb-2">
                    <div class="col-5 fw-semibold">Đơn giá điện:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("Dgiadien", "{0:N0}")) %> đồng</div>
                </div>
                <div class="row mb-2">
                    <div class="col-5 fw-semibold">Số lượng:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("Soluong")) %></div>
                </div>
                <div class="row mb-2">
                    <div class="col-5 fw-semibold">Đơn giá nước:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("Dgianuoc", "{0:N0}"))%> <%# IIf(Eval("phuongthuc").ToString() = "1", "đồng/người", "đồng/m3") %> </div>
                </div>
                <div class="row mb-3">
                    <div class="col-5 fw-semibold">Ngày Thanh toán:</div>
                    <div class="col-7"><%#: Convert.ToString(Eval("NgayTT")) %></div>
                </div>
                <div class="text-end">
                    <asp:Button ID="EditButton" runat="server" 
                        CommandName="Edit" Text="Sửa" CssClass="btn btn-warning btn-sm" />
                </div>
            </div>
        </div>
    </div>
                </ItemTemplate>
            <EditItemTemplate>
                <div class="col">
        <div class="card h-100 border-primary">
            <div class="card-header bg-primary text-white fw-bold" style="font-size: x-large;">
                Chỉnh sửa phòng
            </div>
            <div class="card-body p-2">
                            <div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="IDLabel1" CssClass="form-label">ID:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:Label ID="IDLabel1" runat="server" CssClass="form-control form-control-sm" Text='<%# Eval("ID") %>'></asp:Label>
    </div>
</div>
                            <div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="PhongTextBox" CssClass="form-label" Enabled="True">Phòng:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="PhongTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("Phong") %>'
            Width="180px" ReadOnly="true">
        </asp:TextBox>
    </div>
</div>
<div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="ToanhaTextBox" CssClass="form-label">Tòa nhà:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="ToanhaTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("Toanha") %>'
            Width="180px" ReadOnly="true">
        </asp:TextBox>
    </div>
</div>
                              
                               <div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="GiathueTextBox" CssClass="form-label">Giá thuê:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="GiathueTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("Giathue") %>'
            Width="180px">
        </asp:TextBox>
    </div>
</div>

<div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="DgiadienTextBox" CssClass="form-label">Đơn giá điện:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="DgiadienTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("Dgiadien") %>'
            Width="180px">
        </asp:TextBox>
    </div>
</div>

<div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="SoluongTextBox" CssClass="form-label">Số lượng:</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="SoluongTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("Soluong") %>'
            Width="180px">
        </asp:TextBox>
    </div>
</div>

<div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="DgianuocTextBox" CssClass="form-label">Đơn giá nước:</asp:Label>
    </div>
    <div class="col-md-4 d-flex">
        <asp:TextBox ID="DgianuocTextBox" runat="server" CssClass="form-control form-control-sm me-2"
            Text='<%# Bind("Dgianuoc") %>'
            Width="80px">
        </asp:TextBox>
        <asp:DropDownList ID="DgianuocUnitDropDown" CssClass="form-select form-select-sm" Width="120px" runat="server"
            SelectedValue='<%# Bind("phuongthuc") %>'>
                                                <asp:ListItem Text="đồng/người" Value="1"></asp:ListItem>
                                                <asp:ListItem Text="đồng/m3" Value="2"></asp:ListItem>
                                            </asp:DropDownList>
    </div>
</div>

<div class="row mb-2">
    <div class="col-md-5">
        <asp:Label runat="server" AssociatedControlID="NgayTTTextBox" CssClass="form-label">Ngày thanh toán</asp:Label>
    </div>
    <div class="col-md-4">
        <asp:TextBox ID="NgayTTTextBox" runat="server" CssClass="form-control form-control-sm"
            Text='<%# Bind("NgayTT") %>'
            Width="180px">
        </asp:TextBox>
    </div>
</div>
                                <div class="d-flex justify-content-between">
                                    <asp:Button ID="UpdateButton" runat="server" CommandName="Update" Text="Cập nhật" CssClass="btn btn-success btn-sm" />
                                    <asp:Button ID="CancelButton" runat="server" CommandName="Cancel" Text="Hủy" CssClass="btn btn-secondary btn-sm" />
                                </div>
                            </div>
                        </div>
                    </div>
                </EditItemTemplate>
        </asp:ListView>
   </div>
        <div class="d-none">
                <asp:Label runat="server" ID="Labeluseran" Text="1" Visible="true"></asp:Label>
                <asp:Label runat="server" ID="Labeluseridan" Text="Label" Visible="true"></asp:Label>
                <asp:Label runat="server" ID="newLabelid" Text="ID" Visible="False" ></asp:Label>
        <asp:TextBox runat="server" ID="NewPhongTextBox" CssClass="form-control mb-2" placeholder="Tên phòng" MaxLength="10" /><asp:RequiredFieldValidator ID="rfvPhong" runat="server" ControlToValidate="NewPhongTextBox"
         ErrorMessage="Vui lòng nhập tên phòng!" CssClass="text-danger" Display="Dynamic" />
        <asp:TextBox runat="server" ID="NewToanhaTextBox" CssClass="form-control mb-2" placeholder="Tòa nhà" MaxLength="10"/><asp:RequiredFieldValidator ID="rfvToanha" runat="server" ControlToValidate="NewToanhaTextBox"
         ErrorMessage="Vui lòng nhập tên tòa nhà!" CssClass="text-danger" Display="Dynamic" />
        <asp:TextBox runat="server" ID="NewGiathueTextBox" CssClass="form-control mb-2" placeholder="Giá thuê" MaxLength="10"/><asp:RequiredFieldValidator ID="rfvGiathue" runat="server" ControlToValidate="NewGiathueTextBox"
         ErrorMessage="Vui lòng nhập giá thuê!" CssClass="text-danger" Display="Dynamic" />
        <asp:TextBox runat="server" ID="NewDgiadienTextBox" CssClass="form-control mb-2" placeholder="Đơn giá điện" MaxLength="10"/> <asp:RequiredFieldValidator ID="rfvDgiadien" runat="server" ControlToValidate="NewDgiadienTextBox"
         ErrorMessage="Vui lòng nhập đơn giá điện!" CssClass="text-danger" Display="Dynamic" />
        <div class="d-flex mb-2">
    <asp:TextBox runat="server" ID="NewDgianuocTextBox" CssClass="form-control flex-grow-1 me-2" placeholder="Đơn giá nước" Width="200px" MaxLength="10"/>
    <asp:DropDownList runat="server" ID="NewDgianuocUnitDropDown" CssClass="form-control" Width="150px">
        <asp:ListItem Value="1">đồng/người</asp:ListItem>
        <asp:ListItem Value="2">đồng/m3</asp:ListItem>
    </asp:DropDownList> 
</div><asp:RequiredFieldValidator ID="rfvDgianuoc" runat="server" ControlToValidate="NewDgianuocTextBox"
         ErrorMessage="Vui lòng nhập đơn giá nước!" CssClass="text-danger" Display="Dynamic" />

        <asp:TextBox runat="server" ID="NewSoluongTextBox" CssClass="form-control mb-2" placeholder="Số lượng" MaxLength="10"/> <asp:RequiredFieldValidator ID="rfvSoluong" runat="server" ControlToValidate="NewSoluongTextBox"
         ErrorMessage="Vui lòng nhập số lượng!" CssClass="text-danger" Display="Dynamic" />
        <asp:TextBox runat="server" ID="NewNgayTTTextBox" CssClass="form-control mb-2" placeholder="Ngày thanh toán" MaxLength="2" /><asp:RequiredFieldValidator ID="rfvNgayTT" runat="server" ControlToValidate="NewNgayTTTextBox"
         ErrorMessage="Vui lòng nhập ngày thanh toán!" CssClass="text-danger" Display="Dynamic" />
      </div>
      <div class="modal-footer">
        <asp:Button ID="SaveNewButton" runat="server" Text="Lưu" CssClass="btn btn-success" />
        <button type="button" class="btn btn-secondary" data-bs-dismiss="modal" onclick="clearCreateForm()">Hủy</button>
      </div>
    </div>
  </div>
</div>
    </form>
    <script src="https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/js/bootstrap.bundle.min.js"></script>
    <script>
        function clearCreateForm() {
            document.getElementById('<%= NewPhongTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewToanhaTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewGiathueTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewDgiadienTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewDgianuocTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewSoluongTextBox.ClientID %>').value = '';
      document.getElementById('<%= NewNgayTTTextBox.ClientID %>').value = '';
  }
</script>
    <script>
        document.addEventListener("DOMContentLoaded", function () {
            var box = document.getElementById("<%= NewGiathueTextBox.ClientID %>");
          if (box) {
              box.addEventListener("blur", function () {
                  var val = box.value.trim();

                  // Lọc: loại bỏ ký tự xuống dòng và khoảng trắng đầu/cuối (giữ trắng ở giữa)
                  val = val.replace(/\s/g, ''); // bỏ tất cả khoảng trắng

                  // Không xử lý chuỗi rỗng hoặc không phải số
                  if (val === '' || isNaN(val)) return;

                  var number = parseFloat(val);

                  if (number < 1000) {
                      // Nhân 1 triệu và thêm ".000"
                      number *= 1000000;
                  }

                  // Format số có dấu phẩy (VND)
                  var formatted = number.toLocaleString('vi-VN') + ' VND';

                  box.value = formatted;
              });
          }
      });

    document.addEventListener("DOMContentLoaded", function () {
  var box = document.getElementById("<%= NewNgayTTTextBox.ClientID %>");
  if (box) {
    box.addEventListener("blur", function () {
      let val = box.value.trim();

      // Nếu rỗng thì để mặc định là 5
      if (val === '' || isNaN(val)) {
        box.value = '5';
        return;
      }

      let number = parseInt(val);

      if (number < 1) {
        number = 1;
      } else if (number > 31) {
        number = 31;
      }

      box.value = number.toString();
    });
  }
});
  
document.addEventListener("DOMContentLoaded", function () {
  var box = document.getElementById("<%= NewDgiadienTextBox.ClientID %>");
  if (box) {
    box.addEventListener("blur", function () {
      var val = box.value.trim();

      // Loại bỏ khoảng trắng
      val = val.replace(/\s/g, '');

      // Nếu rỗng hoặc không phải số thì đặt giá trị mặc định 3600 VND
      if (val === '' || isNaN(val)) {
        box.value = '3,600 VND';
        return;
      }

      var number = parseFloat(val);

      if (number < 10000) {
        // Nhân 1000 nếu cần
        number *= 1000;
      }

      // Format số và thêm đơn vị
      var formatted = number.toLocaleString('vi-VN') + ' VND / kW';

      box.value = formatted;
    });
  }
});

  
document.addEventListener("DOMContentLoaded", function () {
  var dgianuoc = document.getElementById("<%= NewDgianuocTextBox.ClientID %>");
  if (dgianuoc) {
    dgianuoc.addEventListener("blur", function () {
      var val = dgianuoc.value.trim();

      // Loại bỏ khoảng trắng
      val = val.replace(/\s/g, '');

      // Nếu rỗng hoặc không phải số thì đặt giá trị mặc định 3600 VND
      if (val === '' || isNaN(val)) {
        dgianuoc.value = '3,600 VND';
        return;
      }

      var number = parseFloat(val);

      if (number < 10000) {
        // Nhân 1000 nếu cần
        number *= 1000;
      }

      // Format số và thêm đơn vị
      var formatted = number.toLocaleString('vi-VN') + ' VND / kW';

      dgianuoc.value = formatted;
    });
  }
});

  
document.addEventListener("DOMContentLoaded", function () {
  var dgianuoc = document.getElementById("<%= NewSoluongTextBox.ClientID %>");
  if (dgianuoc) {
    dgianuoc.addEventListener("blur", function () {
      // Xóa khoảng trắng và ký tự không phải số
      var val = dgianuoc.value.trim().replace(/\D/g, '');

      // Nếu rỗng hoặc không phải số thì đặt giá trị mặc định là 1
      if (val === '' || isNaN(val)) {
        dgianuoc.value = '1';
        return;
      }

      var number = parseInt(val);

      // Giới hạn số người tối đa là 4
      if (number > 4) {
        number = 4;
      }

      dgianuoc.value = number.toString();
    });
  }
});

  </script>
</body>
</html>
